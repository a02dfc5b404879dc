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
        /// Each wiring setter detaches the handler from the old control before attaching it to the
        /// new one. Without the detach, a replaced control would keep firing into this form, and
        /// reassigning the same control would fire the handler twice.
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
        /// Same detach-then-attach wiring as above, for the split button's ButtonClick.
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

        internal virtual C1.Win.C1Input.C1TextBox USt_pauschal
        {
            get
            {
                return _USt_pauschal;
            }

            // All three focus handlers are detached together and reattached together, so the text
            // box never keeps only part of its number-handling wiring.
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

        private void SpeichernUnterToolStripMenuItem_Click(object sender, EventArgs e)
        {
            speichern();
        }

        private void SpeichernUnterToolStripMenuItem1_Click(object sender, EventArgs e)
        {
            speichernunter();
        }

        /// <summary>
        /// An empty Dateiname means the data has never been saved or loaded, so this falls back to
        /// save-as. Otherwise it writes straight to the known file without asking.
        /// </summary>
        private void speichern()
        {
            try
            {
                if (Operators.CompareString(Dateiname, "", false) != 0)
                {
                    // The controls are copied into EG first, because SaveGrid writes the grid and
                    // not the controls.
                    Eingabedaten();
                    SaveFileDialog1.FileName = Dateiname;
                    // The file is written in binary AsDisplayed form. öffnen reads it back with
                    // the same format and flags, so the two calls must change together.
                    EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
                    datenänderung = false;
                }
                else
                {
                    SaveFileDialog1.FileName = "";
                    // The dialog starts with an empty file name so it does not suggest a leftover
                    // name.
                    speichernunter();
                }
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception err = ex;
                TTs.Text = "Fehler: " + err.Message;

                ProjectData.ClearProjectError();
            }
        }

        /// <summary>
        /// abbruch is true only when the user closes the dialog without choosing a file, and false
        /// after a successful save. When SaveGrid throws, abbruch is left unchanged.
        /// </summary>
        private void speichernunter()
        {
            try
            {
                // Eingabedaten runs before the dialog, so the fgVW settings file is written even
                // when the user then cancels.
                Eingabedaten();

                SaveFileDialog1.Filter = "(*.Kfz)|*.Kfz";

                if (SaveFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    EG.SaveGrid(SaveFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
                    Dateiname = SaveFileDialog1.FileName;

                    // The caption and the status bar show the new path so the user can see which
                    // file is now current.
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
                Exception err = ex;
                TTs.Text = "Fehler: " + err.Message;

                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// Yes saves and lets the form close, and No ends the application. Only Cancel sets
        /// e.Cancel, so it is the one answer that keeps the form open.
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
                }
            }
        }

        /// <summary>
        /// This copies every input into column 2 of EG, one row per field. The row numbers here
        /// must match the ones read back in öffnen, or loaded values land in the wrong controls.
        /// Combo boxes are stored as SelectedIndex and not as text.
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
                // The date is stored as its text, while öffnen assigns it back through Value.
                EG[16, 2] = AK_Datum.Text;
                EG[17, 2] = AK.Value;
                EG[18, 2] = ND.Value;
                EG[19, 2] = CheckBox1.Checked;
                EG[20, 2] = Vorst_AK.Value;
                EG[21, 2] = Combo9.SelectedIndex;
                EG[22, 2] = Combo10.SelectedIndex;
                EG[23, 2] = USt_pauschal.Value;


                // The fgVW values are kept apart from the .Kfz data and are written to
                // Module1.dateiVerwaltung on every save.
                fgVW[1, 2] = Umsatzsteuersatz.Value;
                fgVW[2, 2] = combo5.SelectedIndex;
                fgVW[3, 2] = EP.Value;
                fgVW[4, 2] = Combo7.SelectedIndex;
                fgVW[5, 2] = combo8.SelectedIndex;
                fgVW[6, 2] = Combo11.SelectedIndex;

                fgVW.SaveGrid(Module1.dateiVerwaltung, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);
            }
            catch (Exception ex)
            {
                ProjectData.SetProjectError(ex);
                Exception err = ex;
                TTs.Text = "Fehler: " + err.Message;

                ProjectData.ClearProjectError();
            }

        }

        /// <summary>
        /// The current data is replaced only when the user picks a file with the .Kfz ending. A
        /// failure while loading is caught and shown in the status bar. Any fields read before the
        /// failure keep their new values.
        /// </summary>
        private void öffnen()
        {

            // Focus moves to the grid first, so the Leave handlers of the focused input box run
            // before its value is replaced.
            EG.Focus();

            try
            {
                KeyPreview = true;

                OpenFileDialog1.Filter = "(*.Kfz)|*.Kfz";
                if (OpenFileDialog1.ShowDialog() == DialogResult.OK)
                {
                    object A;

                    A = OpenFileDialog1.FileName;
                    // This keeps the last four characters of the path. For example, "a.Kfz" has a
                    // length of 5, so Mid starts at position 2 and returns ".Kfz". The comparison
                    // below is case-sensitive, so ".kfz" is rejected.
                    A = Strings.Mid(Conversions.ToString(A), checked(Strings.Len(A) - 3), 4);

                    if (Operators.ConditionalCompareObjectNotEqual(A, ".Kfz", false))
                    {
                        TTs.Text = "Kein zulässiger Dateityp. Nur Dateien mit der Endung .Kfz sind zulässig.";
                        TTs.BackColor = Color.FromArgb(255, 160, 122);
                    }
                    else
                    {
                        TTs.BackColor = Color.Empty;

                        EG.LoadGrid(OpenFileDialog1.FileName, C1.Win.C1FlexGrid.FileFormatEnum.Binary, C1.Win.C1FlexGrid.FileFlags.AsDisplayed);

                        Dateiname = OpenFileDialog1.FileName;

                        this.Text = "Kfz-Rechner " + Module1.Programmname + "     " + Dateiname;

                        TTs.Text = Dateiname;

                        BLP.Value = EG[1, 2];
                        // ToByte accepts only 0 to 255. A stored index of -1, meaning no
                        // selection, throws here, and the catch block stops the remaining fields
                        // from loading.
                        combo1.SelectedIndex = Conversions.ToByte(EG[2, 2]);
                        N_Tage.Value = EG[3, 2];
                        Entfernung.Value = EG[4, 2];
                        combo2.SelectedIndex = Conversions.ToByte(EG[5, 2]);
                        Kosten_mVSt.Value = EG[6, 2];
                        Kosten_oVSt.Value = EG[7, 2];
                        Afa.Value = EG[8, 2];
                        combo3.SelectedIndex = Conversions.ToByte(EG[9, 2]);

                        km_Betrieb.Value = EG[10, 2];
                        km_Privat.Value = EG[11, 2];
                        km_Wohnung.Value = EG[12, 2];
                        USt_Proz.Value = EG[13, 2];

                        combo4.SelectedIndex = Conversions.ToByte(EG[14, 2]);
                        combo6.SelectedIndex = Conversions.ToByte(EG[15, 2]);

                        AK_Datum.Value = EG[16, 2];
                        AK.Value = EG[17, 2];
                        ND.Value = EG[18, 2];
                        CheckBox1.Checked = Conversions.ToBoolean(EG[19, 2]);

                        Vorst_AK.Value = EG[20, 2];
                        Combo9.SelectedIndex = Conversions.ToByte(EG[21, 2]);
                        Combo10.SelectedIndex = Conversions.ToByte(EG[22, 2]);
                        // A file without a value in row 23 falls back to 80 for USt_pauschal.
                        if (Operators.ConditionalCompareObjectNotEqual(EG[23, 2], null, false))
                        {
                            USt_pauschal.Value = EG[23, 2];
                        }
                        else
                        {
                            USt_pauschal.Value = 80;
                        }

                        // The flag is cleared after all controls have been filled, so the loaded
                        // values count as unchanged.
                        datenänderung = false;

                        // The derived totals are not stored in the file, so they are recalculated
                        // from the loaded inputs.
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
                Exception err = ex;
                TTs.Text = "Fehler: " + err.Message;

                ProjectData.ClearProjectError();
            }

            KeyPreview = true;
        }

        /// <summary>
        /// This rebuilds the summary grid fgG from the current inputs. The grid starts with 50 rows
        /// as an upper bound, and i counts the rows filled. At the end the grid is cut to exactly
        /// the rows used.
        /// </summary>
        private void grunddaten()
        {
            fgG.Clear();
            fgG.Rows.Count = 50;
            fgG.Cols.Count = 3;

            // A width of 0 hides the first column, so only the label and value columns show.
            fgG.Cols[0].Width = 0;
            fgG.Cols[1].Width = 300;
            fgG.Cols[2].Width = 120;

            fgG.Cols[2].TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.RightCenter;

            // Row 0 holds only the text of combo4, with no value, and acts as the table heading.
            i = 0;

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

            // The cost rows appear only while GroupBox2 is enabled. The check box line adds one
            // row only when it is ticked.
            if (GroupBox2.Enabled == true)
            {
                if (CheckBox1.Checked == true)
                {
                    fgG[i, 1] = CheckBox1.Text;
                    i = checked(i + 1);
                }
                fgG[i, 1] = "Kosten für den Zeitraum von ";
                // Both ends of the period use the same value, the text of combo6, after the slash.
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

            // The kilometre rows appear only when their group is enabled and combo4 has index 2.
            // Both conditions are evaluated because & does not short-circuit.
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

            // The purchase rows use the same rule as the kilometre rows: the group must be enabled
            // and combo4 must have index 2.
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

            // i points one past the last row written, so i + 1 leaves one empty row at the end.
            fgG.Rows.Count = checked(i + 1);
        }

        private void ToolStripButtonSpeichern_Click(object sender, EventArgs e)
        {
            // Moving focus to the grid first lets the Leave and LostFocus handlers of the active
            // input box run before speichern reads the values.
            EG.Focus();
            speichern();
        }
    }
}
