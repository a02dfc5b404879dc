/*
 * Computes the taxable private use of a vehicle by the 1 % method, by that method with a cost cap,
 * or by logbook, and keeps the result in step with the input boxes and combos. Focus handlers
 * record a value on entry, set datenänderung when it differs on leaving, and call GesKost_Rechnen,
 * which fills Geskost (and Afa when CheckBox1 is ticked) and then lets Ergebnis_Berechnen rebuild
 * fgR through Ergebniszeile. Saving copies the inputs into fixed rows of column 2 of EG and the
 * settings into fgVW and its own file before EG is written as a binary .Kfz file; opening reads
 * the same rows back in the same order and recomputes. The input list fgG is rebuilt by grunddaten
 * just before each print or export, while fgR is printed, written as .xls or drawn into a PDF as
 * it stands. The flags datenänderung and abbruch connect the save paths to New and to closing,
 * which go ahead only once the data are saved or given up.
 */
namespace Kfz_Eigenverbrauch
{
    using System;
    using System.Drawing;
    using System.Runtime.CompilerServices;
    using System.Windows.Forms;
    using Microsoft.VisualBasic;
    using Microsoft.VisualBasic.CompilerServices;

    public partial class Form1 : Form
    {
        /// <summary>
        /// Setting the property takes the Click handler off the old item before putting it on the
        /// new one, so a replaced item stays unwired and assigning the same item again still leaves
        /// exactly one handler attached.
        /// </summary>
        internal virtual ToolStripMenuItem EingabedatenToolStripMenuItem
        {
            get
            {
                return _EingabedatenToolStripMenuItem;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_EingabedatenToolStripMenuItem != null)
                {
                    _EingabedatenToolStripMenuItem.Click -= EingabedatenToolStripMenuItem_Click;
                }

                _EingabedatenToolStripMenuItem = value;
                if (_EingabedatenToolStripMenuItem != null)
                {
                    _EingabedatenToolStripMenuItem.Click += EingabedatenToolStripMenuItem_Click;
                }
            }
        }


        /// <summary>
        /// Only ButtonClick is wired, so this runs for the button part of the split button; its
        /// drop-down items carry their own handlers.
        /// </summary>
        internal virtual ToolStripSplitButton ToolStripExcel
        {
            get
            {
                return _ToolStripExcel;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ToolStripExcel != null)
                {
                    _ToolStripExcel.ButtonClick -= ToolStripExcel_ButtonClick;
                }

                _ToolStripExcel = value;
                if (_ToolStripExcel != null)
                {
                    _ToolStripExcel.ButtonClick += ToolStripExcel_ButtonClick;
                }
            }
        }

        internal virtual ToolStripMenuItem ErgebnistableauToolStripMenuItem1
        {
            get
            {
                return _ErgebnistableauToolStripMenuItem1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ErgebnistableauToolStripMenuItem1 != null)
                {
                    _ErgebnistableauToolStripMenuItem1.Click -= ErgebnistableauToolStripMenuItem1_Click;
                }

                _ErgebnistableauToolStripMenuItem1 = value;
                if (_ErgebnistableauToolStripMenuItem1 != null)
                {
                    _ErgebnistableauToolStripMenuItem1.Click += ErgebnistableauToolStripMenuItem1_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem EingabedatenToolStripMenuItem1
        {
            get
            {
                return _EingabedatenToolStripMenuItem1;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_EingabedatenToolStripMenuItem1 != null)
                {
                    _EingabedatenToolStripMenuItem1.Click -= EingabedatenToolStripMenuItem1_Click;
                }

                _EingabedatenToolStripMenuItem1 = value;
                if (_EingabedatenToolStripMenuItem1 != null)
                {
                    _EingabedatenToolStripMenuItem1.Click += EingabedatenToolStripMenuItem1_Click;
                }
            }
        }

        /// <summary>
        /// The button part of p prints fgR through p_ButtonClick; the setter moves that handler
        /// exactly as the other properties do.
        /// </summary>
        internal virtual ToolStripSplitButton p
        {
            get
            {
                return _p;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_p != null)
                {
                    _p.ButtonClick -= p_ButtonClick;
                }

                _p = value;
                if (_p != null)
                {
                    _p.ButtonClick += p_ButtonClick;
                }
            }
        }

        internal virtual ToolStripMenuItem ErgebnistableauToolStripMenuItem2
        {
            get
            {
                return _ErgebnistableauToolStripMenuItem2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_ErgebnistableauToolStripMenuItem2 != null)
                {
                    _ErgebnistableauToolStripMenuItem2.Click -= ErgebnistableauToolStripMenuItem2_Click;
                }

                _ErgebnistableauToolStripMenuItem2 = value;
                if (_ErgebnistableauToolStripMenuItem2 != null)
                {
                    _ErgebnistableauToolStripMenuItem2.Click += ErgebnistableauToolStripMenuItem2_Click;
                }
            }
        }

        internal virtual ToolStripMenuItem EingabedatenToolStripMenuItem2
        {
            get
            {
                return _EingabedatenToolStripMenuItem2;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_EingabedatenToolStripMenuItem2 != null)
                {
                    _EingabedatenToolStripMenuItem2.Click -= EingabedatenToolStripMenuItem2_Click;
                }

                _EingabedatenToolStripMenuItem2 = value;
                if (_EingabedatenToolStripMenuItem2 != null)
                {
                    _EingabedatenToolStripMenuItem2.Click += EingabedatenToolStripMenuItem2_Click;
                }
            }
        }

        internal virtual Label Label54
        {
            get
            {
                return _Label54;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label54 = value;
            }
        }

        /// <summary>
        /// Entering the box records its text in wertalt; leaving it turns an empty box into 0,
        /// marks a changed value and recomputes the result.
        /// </summary>
        internal virtual C1.Win.C1Input.C1TextBox USt_pauschal
        {
            get
            {
                return _USt_pauschal;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                if (_USt_pauschal != null)
                {
                    _USt_pauschal.GotFocus -= TextBox_gotfocus;
                    _USt_pauschal.LostFocus -= TextBox_lostfocus_Zahl;
                    _USt_pauschal.Leave -= TextBox_Leave_Zahl;
                }

                _USt_pauschal = value;
                if (_USt_pauschal != null)
                {
                    _USt_pauschal.GotFocus += TextBox_gotfocus;
                    _USt_pauschal.LostFocus += TextBox_lostfocus_Zahl;
                    _USt_pauschal.Leave += TextBox_Leave_Zahl;
                }
            }
        }

        internal virtual Label Label53
        {
            get
            {
                return _Label53;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label53 = value;
            }
        }

        internal virtual Label Label55
        {
            get
            {
                return _Label55;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Label55 = value;
            }
        }

        internal virtual ComboBox Combo11
        {
            get
            {
                return _Combo11;
            }

            [MethodImpl(MethodImplOptions.Synchronized)]
            set
            {
                _Combo11 = value;
            }
        }

        /// <summary>
        /// Saves to the current file when there is one; only without a file name does it fall back
        /// to the save-as dialog.
        /// </summary>
        private void SpeichernUnterToolStripMenuItem_Click(object sender, EventArgs e)
        {
            speichern();
        }

        private void SpeichernUnterToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            speichernunter();
        }

        /// <summary>
        /// Callers read datenänderung afterwards: it becomes false only when the grid was actually
        /// written, while a cancelled dialog or an exception leaves it as it was.
        /// </summary>
        private void speichern()
        {
            try
            {
                if (Operators.CompareString(Dateiname, "", false) != 0)
                {
                    // EG has to receive the current field values before it is saved, or the file
                    // would hold the inputs from the previous save or load.
                    Eingabedaten();
                    SaveFileDialog1.FileName = Dateiname;
                    EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
                    datenänderung = false;
                }
                else
                {
                    // With no file yet the dialog opens without a proposed name.
                    SaveFileDialog1.FileName = "";
                    speichernunter();
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                TTs.Text = "Fehler: " + ex.Message;

                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// Sets abbruch to true when the user cancels the dialog and to false after a successful
        /// save; an exception leaves abbruch unchanged and only shows the message in TTs.
        /// </summary>
        private void speichernunter()
        {
            try
            {
                // This runs before the dialog is shown, so the settings file is written even when
                // the user then cancels.
                Eingabedaten();

                SaveFileDialog1.Filter = "(*.Kfz)|*.Kfz";

                if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
                    // From now on speichern writes to this file without asking.
                    Dateiname = SaveFileDialog1.FileName;

                    this.Text = "Kfz-Rechner " + Module1.Programmname + "     " + Dateiname;

                    TTs.Text = Dateiname;

                    datenänderung = false;
                    abbruch = false;
                }
                else
                {
                    abbruch = true;
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                TTs.Text = "Fehler: " + ex.Message;

                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// Yes saves and lets the form close only if the save succeeds, and No ends the
        /// application. Cancel, or a Yes whose save is cancelled or fails, keeps the form open.
        /// </summary>
        private void Form1_formclosing(object sender, FormClosingEventArgs e)
        {
            if (datenänderung == true)
            {
                object a = Interaction.MsgBox("Nicht gespeicherte Daten gehen beim Beenden oder Wechsel innerhalb des Programms verloren." + '\r' + "Wir empfehlen Ihnen Ihre Eingaben zu speichern." + '\r' + '\r' + "Möchten Sie nun speichern ?", MsgBoxStyle.YesNoCancel, "Speichern");

                if (Operators.ConditionalCompareObjectEqual(a, MsgBoxResult.Cancel, false))
                {
                    e.Cancel = true;
                }
                else if (Operators.ConditionalCompareObjectEqual(a, MsgBoxResult.No, false))
                {
                     ProjectData.EndApp();
                }

                // speichern
                else if (Operators.ConditionalCompareObjectEqual(a, MsgBoxResult.Yes, false))
                {
                    speichern();
                    e.Cancel = datenänderung;
                }
            }
        }

        /// <summary>
        /// Each input has a fixed row in column 2 of EG (rows 1 to 23) and each setting a fixed row
        /// in fgVW (rows 1 to 6); öffnen and the constructor read exactly these rows, so a row
        /// moved or added here must be changed there too. Combos are kept as their index, not their
        /// text.
        /// </summary>
        private void Eingabedaten()
        {
            try
            {
                EG[1, 2] = BLP.Value;
                EG[2, 2] = combo1.SelectedIndex;
                EG[3, 2] = N_Tage.Value;
                EG[4, 2] = Entfernung.Value;
                EG[5, 2] = combo2.SelectedIndex;
                EG[6, 2] = Kosten_mVSt.Value;
                EG[7, 2] = Kosten_oVSt.Value;
                EG[8, 2] = Afa.Value;
                EG[9, 2] = combo3.SelectedIndex;
                EG[10, 2] = km_Betrieb.Value;
                EG[11, 2] = km_Privat.Value;
                EG[12, 2] = km_Wohnung.Value;
                EG[13, 2] = USt_Proz.Value;
                EG[14, 2] = combo4.SelectedIndex;
                EG[15, 2] = combo6.SelectedIndex;
                // Only the text of AK_Datum is stored here, while öffnen assigns the stored value
                // back to AK_Datum.Value.
                EG[16, 2] = AK_Datum.Text;
                EG[17, 2] = AK.Value;
                EG[18, 2] = ND.Value;
                EG[19, 2] = CheckBox1.Checked;
                EG[20, 2] = Vorst_AK.Value;
                EG[21, 2] = Combo9.SelectedIndex;
                EG[22, 2] = Combo10.SelectedIndex;
                EG[23, 2] = USt_pauschal.Value;


                fgVW[1, 2] = Umsatzsteuersatz.Value;
                fgVW[2, 2] = combo5.SelectedIndex;
                fgVW[3, 2] = EP.Value;
                fgVW[4, 2] = Combo7.SelectedIndex;
                fgVW[5, 2] = combo8.SelectedIndex;
                fgVW[6, 2] = Combo11.SelectedIndex;

                // The settings file is rewritten on every save, so the settings of the last save
                // are the ones the next start loads.
                fgVW.SaveGrid(Module1.dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                TTs.Text = "Fehler: " + ex.Message;

                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// Because the catch is inside, an unreadable file leaves the form with whatever the failed
        /// load had already set and shows the message in TTs.
        /// </summary>
        private void öffnen()
        {

            // Moving the focus fires Leave and LostFocus of the box being edited, so its last
            // value is counted and marked as changed before the dialog opens.
            EG.Focus();

            try
            {
                KeyPreview = true;

                OpenFileDialog1.Filter = "(*.Kfz)|*.Kfz";
                if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    object A;

                    A = OpenFileDialog1.FileName;
                    // Takes the last four characters of the path: for a path of 8 characters, Mid
                    // starts at 5 and returns ".Kfz".
                    A = Strings.Mid(Conversions.ToString(A), checked(Strings.Len(A) - 3), 4);

                    // The comparison is binary, so a file ending in ".KFZ" or ".kfz" is rejected
                    // as well.
                    if (Operators.ConditionalCompareObjectNotEqual(A, ".Kfz", false))
                    {
                        TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .Kfz sind zulässig.";
                        TTs.BackColor = Color.FromArgb(255, 160, 122);
                    }
                    else
                    {
                        TTs.BackColor = Color.Empty;

                        // LoadGrid replaces the whole content of EG before its rows are read back
                        // into the fields below.
                        EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);

                        Dateiname = OpenFileDialog1.FileName;

                        this.Text = "Kfz-Rechner " + Module1.Programmname + "     " + Dateiname;

                        TTs.Text = Dateiname;

                        BLP.Value = EG[1, 2];
                        // ToInteger also accepts a stored index of -1, meaning no selection.
                        combo1.SelectedIndex = Conversions.ToInteger(EG[2, 2]);
                        N_Tage.Value = EG[3, 2];
                        Entfernung.Value = EG[4, 2];
                        combo2.SelectedIndex = Conversions.ToInteger(EG[5, 2]);
                        Kosten_mVSt.Value = EG[6, 2];
                        Kosten_oVSt.Value = EG[7, 2];
                        Afa.Value = EG[8, 2];
                        combo3.SelectedIndex = Conversions.ToInteger(EG[9, 2]);

                        km_Betrieb.Value = EG[10, 2];
                        km_Privat.Value = EG[11, 2];
                        km_Wohnung.Value = EG[12, 2];
                        USt_Proz.Value = EG[13, 2];

                        combo4.SelectedIndex = Conversions.ToInteger(EG[14, 2]);
                        combo6.SelectedIndex = Conversions.ToInteger(EG[15, 2]);

                        AK_Datum.Value = EG[16, 2];
                        AK.Value = EG[17, 2];
                        ND.Value = EG[18, 2];
                        CheckBox1.Checked = Conversions.ToBoolean(EG[19, 2]);

                        Vorst_AK.Value = EG[20, 2];
                        Combo9.SelectedIndex = Conversions.ToInteger(EG[21, 2]);
                        Combo10.SelectedIndex = Conversions.ToInteger(EG[22, 2]);
                        // A file whose row 23 holds nothing gets 80, the same value Vorgaben uses
                        // for a new calculation.
                        if (Operators.ConditionalCompareObjectNotEqual(EG[23, 2], null, false))
                        {
                            USt_pauschal.Value = EG[23, 2];
                        }
                        else
                        {
                            USt_pauschal.Value = 80;
                        }

                        // Loaded values are not changes of the user, so the flag is cleared before
                        // the results are recomputed.
                        datenänderung = false;

                        // km_Wohnung is recomputed from Entfernung and N_Tage, so the value loaded
                        // from row 12 is replaced; the three calls run in this order because each
                        // one reads what the previous one wrote.
                        Km_Wohnung_AS();
                        Gesamtkilometer_Berechnen();
                        GesKost_Rechnen();

                        TabControl1.SelectedIndex = 0;
                    }

                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                TTs.Text = "Fehler: " + ex.Message;

                ProjectData.ClearProjectError();
            }

            KeyPreview = true;
        }

        /// <summary>
        /// Rebuilds fgG as a two-column list of label text and value with unit, using i as the row
        /// cursor; sections appear only when their group box is enabled, so the list shows the same
        /// inputs the calculation uses.
        /// </summary>
        private void grunddaten()
        {
            fgG.Clear();
            fgG.Rows.Count = 50;
            fgG.Cols.Count = 3;

            // A width of 0 hides column 0, leaving only the label and value columns visible.
            fgG.Cols[0].Width = 0;
            fgG.Cols[1].Width = 300;
            fgG.Cols[2].Width = 120;

            fgG.Cols[2].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;

            i = 0;

            // Row 0 holds only the method from combo4 as a heading, and Pdf draws that row in
            // bold.
            fgG[i, 1] = combo4.Text;
            i = checked(i + 1);

            fgG[i, 1] = Label45.Text;
            fgG[i, 2] = combo6.Text;
            i = checked(i + 1);

            fgG[i, 1] = Label4.Text;
            fgG[i, 2] = BLP.Text + " €";
            i = checked(i + 1);

            fgG[i, 1] = Label8.Text;
            fgG[i, 2] = combo1.Text + " Monate";
            i = checked(i + 1);

            fgG[i, 1] = Label10.Text;
            fgG[i, 2] = N_Tage.Text + " Tage";
            i = checked(i + 1);

            fgG[i, 1] = Label13.Text;
            fgG[i, 2] = Entfernung.Text + " km";
            i = checked(i + 1);

            fgG[i, 1] = Label14.Text;
            fgG[i, 2] = combo2.Text;
            i = checked(i + 1);

            fgG[i, 1] = Label53.Text;
            fgG[i, 2] = USt_pauschal.Text + " %";
            i = checked(i + 1);

            // At most 24 rows are filled: 8 fixed, up to 8 here, then 4 and 4 below, well within
            // the 50 rows set above.
            if (GroupBox2.Enabled == true)
            {
                if (CheckBox1.Checked == true)
                {
                    fgG[i, 1] = CheckBox1.Text;
                    i = checked(i + 1);
                }
                fgG[i, 1] = "Kosten für den Zeitraum von ";
                fgG[i, 2] = Combo9.Text + "/" + combo6.Text + " bis " + Combo10.Text + "/" + combo6.Text;
                i = checked(i + 1);

                fgG[i, 1] = Label27.Text;
                fgG[i, 2] = Kosten_mVSt.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label25.Text;
                fgG[i, 2] = Kosten_oVSt.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label23.Text;
                fgG[i, 2] = Afa.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label6.Text;
                fgG[i, 2] = Geskost.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label19.Text;
                fgG[i, 2] = combo3.Text;
                i = checked(i + 1);

                fgG[i, 1] = Label33.Text;
                fgG[i, 2] = USt_Proz.Text + " %";
                i = checked(i + 1);
            }

            // The kilometres are listed only for the logbook (index 2); & evaluates both
            // conditions, which has no effect here because neither has side effects.
            if (Groupbox3.Enabled == true & combo4.SelectedIndex == 2)
            {
                fgG[i, 1] = Label28.Text;
                fgG[i, 2] = km_Betrieb.Text + " km";
                i = checked(i + 1);

                fgG[i, 1] = Label22.Text;
                fgG[i, 2] = km_Privat.Text + " km";
                i = checked(i + 1);

                fgG[i, 1] = Label21.Text;
                fgG[i, 2] = km_Wohnung.Text + " km";
                i = checked(i + 1);

                fgG[i, 1] = Label2.Text;
                fgG[i, 2] = km_Summe.Text + " km";
                i = checked(i + 1);
            }

            // GroupBox5 is also enabled when CheckBox1 is ticked, but the purchase data enter the
            // list only for the logbook.
            if (GroupBox5.Enabled == true & combo4.SelectedIndex == 2)
            {
                fgG[i, 1] = Label39.Text;
                fgG[i, 2] = AK_Datum.Text;
                i = checked(i + 1);

                fgG[i, 1] = Label40.Text;
                fgG[i, 2] = AK.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label47.Text;
                fgG[i, 2] = Vorst_AK.Text + " €";
                i = checked(i + 1);

                fgG[i, 1] = Label41.Text;
                fgG[i, 2] = ND.Text + " Monate";
                i = checked(i + 1);
            }

            // Keeps rows 0 to i and drops the rest of the 50 rows prepared above.
            fgG.Rows.Count = checked(i + 1);
        }

        private void ToolStripButtonSpeichern_Click(object sender, EventArgs e)
        {
            EG.Focus();
            speichern();
        }

        /// <summary>
        /// An empty Dateiname means the data have no file yet, which is what makes speichern ask
        /// for a name.
        /// </summary>
        private string Dateiname = "";
        /// <summary>
        /// True after the user has changed a value since the last save, load or reset; New and
        /// closing ask about saving only while it is true.
        /// </summary>
        private bool datenänderung;
        /// <summary>
        /// Set by speichernunter when its dialog is cancelled; NeuToolStripMenuItem_Click resets
        /// the form only while it is false.
        /// </summary>
        private bool abbruch;
        /// <summary>
        /// Row cursor of grunddaten, kept as a field and reset to 0 at the start of each run.
        /// </summary>
        private int i;
        // What a box or combo held when it got the focus, to see on leaving whether it changed.
        private string wertalt = "";
        private int comboindexalt;

        /// <summary>
        /// Order matters: the settings get their fixed defaults, the settings file then overwrites
        /// them if it exists, and Vorgaben finally resets the inputs and computes the first result
        /// with those settings.
        /// </summary>
        public Form1()
        {
            InitializeComponent();

            // Settings (fgVW): the values of the last save, else these.
            Umsatzsteuersatz.Value = 19;
            combo5.SelectedIndex = 0;
            EP.Value = 0.3;
            Combo7.SelectedIndex = 0;
            combo8.SelectedIndex = 2;
            Combo11.SelectedIndex = 0;
            try
            {
                if (System.IO.File.Exists(Module1.dateiVerwaltung))
                {
                    fgVW.LoadGrid(Module1.dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
                    Umsatzsteuersatz.Value = fgVW[1, 2];
                    // ToByte throws for an index above 255 or a non-number; the catch then shows
                    // the message, and the settings after the failing one keep their defaults.
                    combo5.SelectedIndex = Conversions.ToByte(fgVW[2, 2]);
                    EP.Value = fgVW[3, 2];
                    Combo7.SelectedIndex = Conversions.ToByte(fgVW[4, 2]);
                    combo8.SelectedIndex = Conversions.ToByte(fgVW[5, 2]);
                    Combo11.SelectedIndex = Conversions.ToByte(fgVW[6, 2]);
                }
            }
            catch (Exception ex)
            {
                TTs.Text = "Fehler: " + ex.Message;
            }

            Vorgaben();
        }

        /// <summary>The inputs of a new calculation.</summary>
        private void Vorgaben()
        {
            // Resets every input field, forgets the file name and recomputes the result, leaving
            // the settings (VAT rate, EP, combo5, Combo7, combo8, Combo11) untouched.
            combo4.SelectedIndex = 0;
            // If the list holds no entry for the current year, IndexOf returns -1 and combo6 is
            // left with no selection.
            combo6.SelectedIndex = combo6.Items.IndexOf(DateTime.Today.Year.ToString());
            BLP.Value = 0;
            // Index 11 means 12 months, since Ergebnis_Berechnen uses the index plus 1.
            combo1.SelectedIndex = 11;
            Entfernung.Value = 0;
            N_Tage.Value = 0;
            combo2.SelectedIndex = 0;
            USt_pauschal.Value = 80;
            CheckBox1.Checked = false;
            Combo9.SelectedIndex = 0;
            // Combo9 at index 0 and Combo10 at index 11 make the cost period the whole year,
            // months 1 to 12 in Monate.
            Combo10.SelectedIndex = 11;
            Kosten_mVSt.Value = 0;
            combo3.SelectedIndex = 0;
            USt_Proz.Value = 19;
            Kosten_oVSt.Value = 0;
            Afa.Value = 0;
            km_Betrieb.Value = 0;
            km_Privat.Value = 0;
            AK_Datum.Value = null;
            AK.Value = 0;
            Vorst_AK.Value = 0;
            ND.Value = 72;

            Dateiname = "";
            this.Text = "Kfz-Rechner " + Module1.Programmname;
            TTs.Text = "";
            Km_Wohnung_AS();
            Gesamtkilometer_Berechnen();
            GesKost_Rechnen();
            datenänderung = false;
        }

        /// <summary>
        /// Answering No resets without saving; after Yes the form is reset only if datenänderung is
        /// false again, that is, only if the save went through.
        /// </summary>
        private void NeuToolStripMenuItem_Click(object sender, EventArgs e)
        {
            EG.Focus();
            abbruch = false;
            if (datenänderung == true && Interaction.MsgBox("Möchten Sie Ihre Eingaben vorher speichern ?", MsgBoxStyle.YesNo, "Speichern") == MsgBoxResult.Yes)
            {
                speichern();
                abbruch = datenänderung;
            }

            if (abbruch == false)
            {
                Vorgaben();
            }
        }

        private void ÖffnenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            öffnen();
        }

        private void BeendenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Close();
        }

        /// <summary>
        /// One wertalt serves all boxes, which works because only one box has the focus at a time;
        /// its Leave and LostFocus handlers compare against it.
        /// </summary>
        private void TextBox_gotfocus(object sender, EventArgs e)
        {
            wertalt = ((TextBox)sender).Text;
        }

        /// <summary>An empty box becomes 0; a changed value marks the data as changed.</summary>
        private void TextBox_Leave_Zahl(object sender, EventArgs e)
        {
            // An empty box that held "0" on entry becomes "0" again and so does not count as a
            // change.
            TextBox tb = (TextBox)sender;
            if (tb.Text == "")
            {
                tb.Text = "0";
            }

            if (tb.Text != wertalt)
            {
                datenänderung = true;
            }
        }

        /// <summary>The result follows each number as soon as its box loses the focus.</summary>
        private void TextBox_lostfocus_Zahl(object sender, EventArgs e)
        {
            TextBox tb = (TextBox)sender;
            // Both this handler and TextBox_Leave_Zahl turn an empty box into 0, so the result is
            // the same whichever of the two events comes first.
            if (tb.Text == "")
            {
                tb.Text = "0";
            }

            GesKost_Rechnen();
        }

        private void TextBox_Leave_Datum(object sender, EventArgs e)
        {
            // Date boxes use the Modified flag of the box instead of comparing with wertalt.
            if (((TextBox)sender).Modified)
            {
                datenänderung = true;
            }
        }

        private void TextBox_lostfocus_Datum(object sender, EventArgs e)
        {
            GesKost_Rechnen();
        }

        /// <summary>A changed purchase price proposes its input tax at the VAT rate of the settings.</summary>
        private void AK_lostfocus(object sender, EventArgs e)
        {
            // Only a changed AK overwrites Vorst_AK, so a value typed into Vorst_AK survives focus
            // changes of AK; for example AK 30000 at a rate of 19 gives 30000 × 19 / 100 =
            // 5700.00.
            if (AK.Text != wertalt)
            {
                Vorst_AK.Value = Math.Round(Wert(AK) * Wert(Umsatzsteuersatz) / 100, 2, MidpointRounding.AwayFromZero);
            }
        }

        private void combo_gotfocus(object sender, EventArgs e)
        {
            // Recorded for combo_leave, which compares against it.
            comboindexalt = ((ComboBox)sender).SelectedIndex;
        }

        private void combo_leave(object sender, EventArgs e)
        {
            // Leaving without a new selection neither marks a change nor recomputes.
            if (((ComboBox)sender).SelectedIndex != comboindexalt)
            {
                datenänderung = true;
                GesKost_Rechnen();
            }
        }

        private void combo1_SelectedIndexChanged(object sender, EventArgs e)
        {
            GesKost_Rechnen();
        }

        /// <summary>
        /// The costs count for the cost cap and the logbook, the kilometres only for the logbook.
        /// </summary>
        private void combo4_SelectedIndexChanged(object sender, EventArgs e)
        {
            // Index 0 disables both groups, index 1 enables only GroupBox2 and index 2 enables
            // both.
            GroupBox2.Enabled = combo4.SelectedIndex >= 1;
            Groupbox3.Enabled = combo4.SelectedIndex == 2;
            // Calling the checkbox handler refreshes GroupBox5 for the new method and recomputes
            // the result.
            CheckBox1_CheckedChanged(sender, e);
        }

        /// <summary>
        /// With the box ticked the AfA is computed from the purchase data; the logbook needs
        /// those data also for the VAT on the purchase price.
        /// </summary>
        private void CheckBox1_CheckedChanged(object sender, EventArgs e)
        {
            // GroupBox5 is enabled only while GroupBox2 is enabled: with combo4 at index 1 and
            // CheckBox1 clear it is off, and at index 0 it is off whatever the checkbox shows.
            GroupBox5.Enabled = GroupBox2.Enabled & (combo4.SelectedIndex == 2 | CheckBox1.Checked);
            // A ticked box makes Afa read-only, because GesKost_Rechnen then overwrites it on
            // every recomputation.
            Afa.ReadOnly = CheckBox1.Checked;
            GesKost_Rechnen();
        }

        private void Gesamt_Kilomerter(object sender, EventArgs e)
        {
            Gesamtkilometer_Berechnen();
            GesKost_Rechnen();
        }

        private void Wohnung_AS_Kilomerter_Berechnen(object sender, EventArgs e)
        {
            // The order matters: km_Wohnung feeds the kilometre sum, and the sum feeds the costs
            // and shares.
            Km_Wohnung_AS();
            Gesamtkilometer_Berechnen();
            GesKost_Rechnen();
        }

        /// <summary>Each day (or trip) between home and work runs the distance there and back.</summary>
        private void Km_Wohnung_AS()
        {
            // With Entfernung 25 and N_Tage 220 this gives 2 × 25 × 220 = 11000 km.
            km_Wohnung.Value = 2 * Wert(Entfernung) * Wert(N_Tage);
        }

        private void Gesamtkilometer_Berechnen()
        {
            // With 10000, 5000 and 5000 km the sum is 20000 and the shares are 50, 25 and 25 %;
            // Proz4 is 100, or 0 when the sum is 0.
            double summe = Wert(km_Betrieb) + Wert(km_Privat) + Wert(km_Wohnung);
            km_Summe.Value = summe;
            Proz1.Value = Anteil(Wert(km_Betrieb), summe);
            Proz2.Value = Anteil(Wert(km_Privat), summe);
            Proz3.Value = Anteil(Wert(km_Wohnung), summe);
            Proz4.Value = Anteil(summe, summe);
        }

        private static double Anteil(double km, double summe)
        {
            // A sum of 0 yields 0 instead of a division by zero; otherwise the share is rounded to
            // two places, so 1 of 3 km gives 33.33.
            return summe == 0 ? 0 : Math.Round(km / summe * 100, 2, MidpointRounding.AwayFromZero);
        }

        /// <summary>
        /// Total costs: the costs with input tax (net), those without, and the AfA; ticked,
        /// the AfA is the purchase price spread evenly over the useful life in months
        /// (§ 7 Abs. 1 EStG, from the month of purchase on). Then the result follows.
        /// </summary>
        private void GesKost_Rechnen()
        {
            // Any exception from here or from Ergebnis_Berechnen and Monate, such as a non-numeric
            // year in combo6, ends up as a message in TTs instead of escaping the event handler.
            try
            {
                if (CheckBox1.Checked)
                {
                    // For example, with AK 36000, ND 72 and a purchase in March with a January to
                    // December period, 10 months count: 36000 / 72 × 10 = 5000.00. An ND of 0
                    // gives 0 instead of a division by zero.
                    Afa.Value = Wert(ND) > 0 ? Math.Round(Wert(AK) / Wert(ND) * Monate(Wert(ND)), 2, MidpointRounding.AwayFromZero) : 0;
                }

                Geskost.Value = Math.Round(KostenMitVStNetto() + Wert(Kosten_oVSt) + Wert(Afa), 2, MidpointRounding.AwayFromZero);
                // Ergebnis_Berechnen reads Geskost, so it has to run after Geskost is set.
                Ergebnis_Berechnen();
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                TTs.Text = "Fehler: " + ex.Message;
                ProjectData.ClearProjectError();
            }
        }

        private double KostenMitVStNetto()
        {
            // With combo3 at index 1 the amount is divided by 1 plus the rate: 1190 at 19 % gives
            // 1190 / 1.19 = 1000; otherwise the amount is used unchanged.
            return combo3.SelectedIndex == 1 ? Wert(Kosten_mVSt) / (1 + Wert(USt_Proz) / 100) : Wert(Kosten_mVSt);
        }

        /// <summary>
        /// Months of the cost period (Combo9 to Combo10 of the year combo6) that lie within
        /// "dauer" months from the month of purchase; without a purchase date every month counts.
        /// </summary>
        private int Monate(double dauer)
        {
            // If Combo10 lies before Combo9 the loop does not run and the result is 0. dauer is
            // cut to whole months by the cast.
            int anzahl = 0;
            int jahr = Conversions.ToInteger(combo6.Text);
            for (int monat = Combo9.SelectedIndex + 1; monat <= Combo10.SelectedIndex + 1; monat++)
            {
                DateTime m = new DateTime(jahr, monat, 1);
                // An empty date, whether null or DBNull, is not a DateTime, so every month of the
                // period counts.
                if (!(AK_Datum.Value is DateTime kauf))
                {
                    anzahl++;
                }
                else if (m >= new DateTime(kauf.Year, kauf.Month, 1) && m < new DateTime(kauf.Year, kauf.Month, 1).AddMonths((int)dauer))
                {
                    anzahl++;
                }
            }

            return anzahl;
        }

        private static double Wert(C1.Win.C1Input.C1TextBox tb)
        {
            object v = tb.Value;
            return v is DBNull || v is string ? 0 : Convert.ToDouble(v);
        }

        /// <summary>
        /// The result tableau fgR. 1 % method (§ 6 Abs. 1 Nr. 4 S. 2 EStG): 1 % of the list price
        /// (rounded down to full 100 €) per month; trips home to work 0,03 % per km and month,
        /// family trips home 0,002 % per km and trip, less the distance allowance, are
        /// non-deductible (§ 4 Abs. 5 S. 1 Nr. 6 EStG); with the cost cap neither exceeds the
        /// total costs. VAT (§ 3 Abs. 9a Nr. 1 UStG) on USt_pauschal % (80 %) of the 1 % value.
        /// Logbook: total costs × share of the kilometres; VAT on the costs with input tax, the
        /// purchase price spread over the 60 months of § 15a UStG (§ 10 Abs. 4 S. 1 Nr. 2 UStG).
        /// </summary>
        private void Ergebnis_Berechnen()
        {
            // Cutting fgR to its heading row and then appending through Ergebniszeile rebuilds the
            // whole tableau on every call.
            fgR.Rows.Count = 1;
            fgR[0, 1] = combo4.Text;
            fgR[0, 2] = "€";

            double km = Wert(Entfernung);
            double privat, wohnung, bemessung;
            if (combo4.SelectedIndex == 2)
            {
                double kosten = Ergebniszeile("Gesamtkosten", Wert(Geskost));
                double summe = Wert(km_Summe);
                // The share of private kilometres is used unrounded, not the rounded value shown
                // in Proz2.
                double anteil = summe == 0 ? 0 : Wert(km_Privat) / summe;
                privat = Ergebniszeile("Privatnutzung: Gesamtkosten × " + Proz2.Text + " % Privatfahrten", kosten * anteil);
                wohnung = Ergebniszeile("Fahrten Wohnung – Betriebsstätte: Gesamtkosten × " + Proz3.Text + " %", summe == 0 ? 0 : kosten * Wert(km_Wohnung) / summe);
                // For example, with AK 30000, a Vorst_AK above 0, a purchase in March and the
                // period January to December, 30000 / 60 × 10 = 5000.00 enters the base; with no
                // Vorst_AK the purchase adds nothing.
                double anschaffung = Wert(Vorst_AK) > 0 ? Wert(AK) / 60 * Monate(60) : 0;
                bemessung = (KostenMitVStNetto() + anschaffung) * anteil;
            }
            else
            {
                double blp = Wert(BLP);
                if (combo5.SelectedIndex == 0)
                {
                    // With combo5 at index 0 the price is cut to full hundreds: 45678 becomes
                    // 45600.
                    blp = Math.Floor(blp / 100) * 100;
                }

                blp = Ergebniszeile("Bruttolistenpreis", blp);
                double monate = combo1.SelectedIndex + 1;
                // With 45600 and 12 months: 45600 × 0.01 × 12 = 5472.00.
                privat = Ergebniszeile("Privatnutzung: 1 % × Listenpreis × " + monate + " Monate", blp * 0.01 * monate);
                if (combo2.SelectedIndex == 1)
                {
                    wohnung = Ergebniszeile("Familienheimfahrten: 0,002 % × Listenpreis × " + km + " km × " + N_Tage.Text + " Fahrten", blp * 0.00002 * km * Wert(N_Tage));
                }
                else
                {
                    // With 45600, 25 km and 12 months: 45600 × 0.0003 × 25 × 12 = 4104.00.
                    wohnung = Ergebniszeile("Fahrten Wohnung – Betriebsstätte: 0,03 % × Listenpreis × " + km + " km × " + monate + " Monate", blp * 0.0003 * km * monate);
                }

                // Only index 1 caps the amount; the capped row is added below the uncapped one,
                // and privat carries the capped value on.
                if (combo4.SelectedIndex == 1 && privat > Wert(Geskost))
                {
                    privat = Ergebniszeile("Privatnutzung höchstens die Gesamtkosten", Wert(Geskost));
                }

                // With 5472.00 at 80 %: 5472 × 80 / 100 = 4377.60.
                bemessung = privat * Wert(USt_pauschal) / 100;
            }

            // Distance allowance (§ 9 Abs. 1 S. 3 Nr. 4 and 5 EStG): per day or trip, EP for the
            // first 20 km, the rate of combo8 from the 21st km on.
            double pauschale = Ergebniszeile("abzüglich Entfernungspauschale", Wert(N_Tage) * (Math.Min(km, 20) * Wert(EP) + Math.Max(km - 20, 0) * Conversions.ToDouble(combo8.Text)));
            // The allowance above is, for example, 220 × (20 × 0.30 + 5 × r) with 25 km, 220 days,
            // EP 0.30 and a combo8 rate r; with r = 0.38 it is 220 × 7.90 = 1738.00, and 4104.00 −
            // 1738.00 leaves 2366.00. A larger allowance gives 0, never a negative amount.
            double nichtAbziehbar = Math.Max(wohnung - pauschale, 0);
            if (combo4.SelectedIndex == 1)
            {
                // With the cost cap the non-deductible part cannot exceed what the costs leave
                // after the private use: Geskost 6000 and privat 5472 cap it at 528; if privat was
                // capped at Geskost, it becomes 0.
                nichtAbziehbar = Math.Min(nichtAbziehbar, Wert(Geskost) - privat);
            }

            Ergebniszeile("Nicht abziehbare Betriebsausgaben (§ 4 Abs. 5 S. 1 Nr. 6 EStG)", nichtAbziehbar);
            bemessung = Ergebniszeile("Bemessungsgrundlage Umsatzsteuer", bemessung);
            // With 4377.60 at 19 %: 831.744 is rounded by Ergebniszeile to 831.74, and the
            // withdrawal then comes to 5472.00 + 831.74 = 6303.74.
            double ust = Ergebniszeile("Umsatzsteuer " + Umsatzsteuersatz.Text + " %", bemessung * Wert(Umsatzsteuersatz) / 100);
            Ergebniszeile("Entnahme einschließlich Umsatzsteuer", privat + ust);
        }

        private double Ergebniszeile(string text, double betrag)
        {
            // The rounded amount is both stored and returned, so the later steps compute with
            // exactly the amounts shown in the tableau.
            betrag = Math.Round(betrag, 2, MidpointRounding.AwayFromZero);
            int r = fgR.Rows.Count;
            fgR.Rows.Count = r + 1;
            fgR[r, 1] = text;
            fgR[r, 2] = betrag;
            return betrag;
        }

        private string Kopfzeile(string titel)
        {
            // With Combo11 at index 0 the file name is appended; without a file only the spacing
            // is added.
            return "Kfz-Eigenverbrauch – " + titel + (Combo11.SelectedIndex == 0 ? "     " + Dateiname : "");
        }

        private void Drucken(C1.Win.C1FlexGrid.C1FlexGrid fg, string titel)
        {
            try
            {
                // Combo7 at index 1 selects landscape for the print, as it does for the PDF page.
                fg.PrintParameters.PrintDocument.DefaultPageSettings.Landscape = Combo7.SelectedIndex == 1;
                fg.PrintGrid(titel, C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog, Kopfzeile(titel), "Kfz-Rechner " + Module1.Programmname);
            }
            catch (Exception ex)
            {
                TTs.Text = "Fehler: " + ex.Message;
            }
        }

        /// <summary>The file is written first, then handed to the program that opens .xls.</summary>
        private void Excel(C1.Win.C1FlexGrid.C1FlexGrid fg, string titel)
        {
            // Each export of the same title writes to the same path in Module1.appdatapath,
            // replacing the previous file.
            string datei = System.IO.Path.Combine(Module1.appdatapath, "Kfz_" + titel + ".xls");
            try
            {
                fg.SaveExcel(datei);
                System.Diagnostics.Process.Start(datei);
            }
            catch (Exception ex)
            {
                TTs.Text = "Fehler: " + ex.Message;
            }
        }

        /// <summary>Column 1 and 2 of the grid, a row per line, under the heading; then opened.</summary>
        private void Pdf(C1.Win.C1FlexGrid.C1FlexGrid fg, string titel)
        {
            // The same path is reused for each export of a title, so the previous file is
            // replaced.
            string datei = System.IO.Path.Combine(Module1.appdatapath, "Kfz_" + titel + ".pdf");
            try
            {
                var pdf = new C1.C1Pdf.C1PdfDocument(System.Drawing.Printing.PaperKind.A4, Combo7.SelectedIndex == 1);
                RectangleF seite = pdf.PageRectangle;
                // A margin of 50 on every side; the heading takes the first 20 and the rows begin
                // 30 below the top margin.
                seite.Inflate(-50, -50);
                var schrift = new Font("Arial", 9);
                var fett = new Font("Arial", 10, FontStyle.Bold);
                var rechts = new StringFormat { Alignment = StringAlignment.Far };
                pdf.DrawString(Kopfzeile(titel), fett, Brushes.Black, new RectangleF(seite.X, seite.Y, seite.Width, 20));
                float y = seite.Y + 30;
                for (int r = 0; r < fg.Rows.Count; r++)
                {
                    // A row that would pass the bottom margin starts a new page, and later pages
                    // begin at the margin itself.
                    if (y + 16 > seite.Bottom)
                    {
                        pdf.NewPage();
                        y = seite.Y;
                    }

                    // Row 0 is the heading row of the grid and is drawn bold; the text column
                    // leaves the rightmost 120 for the amount.
                    pdf.DrawString(Conversions.ToString(fg[r, 1]), r == 0 ? fett : schrift, Brushes.Black, new RectangleF(seite.X, y, seite.Width - 120, 16));
                    // GetDataDisplay returns the formatted cell text, and the far alignment puts
                    // the amounts flush right in the last 120.
                    pdf.DrawString(fg.GetDataDisplay(r, 2), schrift, Brushes.Black, new RectangleF(seite.Right - 120, y, 120, 16), rechts);
                    y += 16;
                }

                pdf.Save(datei);
                System.Diagnostics.Process.Start(datei);
            }
            catch (Exception ex)
            {
                TTs.Text = "Fehler: " + ex.Message;
            }
        }

        private void p_ButtonClick(object sender, EventArgs e)
        {
            Drucken(fgR, "Ergebnistableau");
        }

        private void EingabedatenToolStripMenuItem_Click(object sender, EventArgs e)
        {
            // grunddaten runs first so the printed list reflects the current fields; the same
            // holds for the .xls and PDF exports below.
            grunddaten();
            Drucken(fgG, "Eingabedaten");
        }

        private void ErgebnistableauToolStripMenuItem_Click(object sender, EventArgs e)
        {
            Drucken(fgR, "Ergebnistableau");
        }

        private void ToolStripExcel_ButtonClick(object sender, EventArgs e)
        {
            Excel(fgR, "Ergebnistableau");
        }

        private void EingabedatenToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            grunddaten();
            Excel(fgG, "Eingabedaten");
        }

        private void ErgebnistableauToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            Excel(fgR, "Ergebnistableau");
        }

        private void PDF_Export_ButtonClick(object sender, EventArgs e)
        {
            // Exports fgR as it stands, like the other tableau outputs, without rebuilding it.
            Pdf(fgR, "Ergebnistableau");
        }

        private void EingabedatenToolStripMenuItem2_Click(object sender, EventArgs e)
        {
            grunddaten();
            Pdf(fgG, "Eingabedaten");
        }

        private void ErgebnistableauToolStripMenuItem2_Click(object sender, EventArgs e)
        {
            Pdf(fgR, "Ergebnistableau");
        }
    }
}
