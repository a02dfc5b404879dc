using System;
using System.Drawing;
using System.Windows.Forms;

namespace C1.Win
{
    /// <summary>
    /// Shows the About box of a control in the texts of LicInfoStrings. No licence exists here, so
    /// the box always states the evaluation version.
    /// </summary>
    internal class LicenseProvider
    {
        private readonly Control _control;
        private readonly string _name;
        private readonly string _description;

        internal LicenseProvider(Control control, string name, string description, string guid)
        {
            _control = control;
            _name = name;
            _description = description;
        }

        /// <summary>
        /// Shows the About box modally in the current UI culture. No licence is looked up here, so
        /// the guid and the product code are not read.
        /// </summary>
        internal void ShowAboutBox(string productCode)
        {
            using (Form box = CreateAboutBox())
                box.ShowDialog(_control == null ? null : _control.FindForm());
        }

        private Form CreateAboutBox()
        {
            LicInfoStrings.ChangeStringsToLocale(null);
            Version version = (_control != null ? _control.GetType() : GetType()).Assembly.GetName().Version;

            Form box = new Form();
            box.Text = string.Format(LicInfoStrings.strAboutFormCaption, _name);
            box.Font = new Font(LicInfoStrings.strFontNameTahoma, LicInfoStrings.FontSize);
            box.FormBorderStyle = FormBorderStyle.FixedDialog;
            box.MinimizeBox = box.MaximizeBox = box.ShowInTaskbar = false;
            box.StartPosition = FormStartPosition.CenterParent;
            box.ClientSize = new Size(440, 230);

            string[] lines =
            {
                _description,
                LicInfoStrings.strVersionLab + " " + version,
                LicInfoStrings.strNotLicensedEval,
                LicInfoStrings.str30DayTrial,
                LicInfoStrings.strRecompileProgram1 + Environment.NewLine + LicInfoStrings.strRecompileProgram2,
                LicInfoStrings.strC1StudioDescr,
            };
            int top = 12;
            foreach (string line in lines)
            {
                Label label = new Label { Text = line, Left = 12, Top = top, Width = 416, Height = line.Contains(Environment.NewLine) ? 34 : 20 };
                box.Controls.Add(label);
                top += label.Height + 6;
            }

            Button ok = new Button { Text = LicInfoStrings.strOK, DialogResult = DialogResult.OK, Left = 353, Top = top, Width = 75 };
            box.Controls.Add(ok);
            box.AcceptButton = ok;
            return box;
        }
    }
}
