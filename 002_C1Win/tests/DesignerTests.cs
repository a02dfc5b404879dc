/*
 * Drives the grid designer's About verb under two UI cultures and checks the texts of the
 * evaluation About box, then checks how LicInfoStrings picks and keeps its locale strings. Each
 * About test runs on the UI thread through Ui.Run, reads and closes the modal box from a timer,
 * and puts the thread's UI culture back afterwards. Test parallelization is off for the assembly
 * because the tests change the thread culture and the static LicInfoStrings state.
 */
using System.Collections.Generic;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Globalization;
using System.Linq;
using System.Threading;
using System.Windows.Forms;
using C1.Win;
using C1.Win.C1FlexGrid.Design;
using TestSupport;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

public class DesignerTests
{
    // Runs the About verb as the forms designer does (grid sited, designer initialized, verb
    // invoked) and returns the About box's caption and label texts; the box is closed with OK.
    private static List<string> RunAboutVerb(string culture)
    {
        return Ui.Run(() =>
        {
            var saved = Thread.CurrentThread.CurrentUICulture;
            Thread.CurrentThread.CurrentUICulture = new CultureInfo(culture);
            var texts = new List<string>();
            // verb.Invoke blocks in the modal ShowDialog loop, so only a timer ticking inside that
            // loop can read the box and close it.
            var timer = new System.Windows.Forms.Timer { Interval = 100 };
            timer.Tick += (s, e) =>
            {
                // Until the About box is shown, the tick finds no visible modal form and returns,
                // trying again 100 ms later.
                var box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal && f.Visible);
                if (box == null) return;
                timer.Stop();
                texts.Add(box.Text);
                texts.AddRange(box.Controls.OfType<Label>().Select(l => l.Text));
                // The box has exactly one button, OK; clicking it ends ShowDialog, so verb.Invoke
                // returns and the using blocks can dispose.
                box.Controls.OfType<Button>().Single().PerformClick();
            };
            using (var container = new Container())
            using (var designer = new Designer())
            {
                var grid = new C1.Win.C1FlexGrid.C1FlexGrid();
                container.Add(grid, "c1FlexGrid1");
                designer.Initialize(grid);
                var verb = designer.Verbs.Cast<DesignerVerb>().Single(v => v.Text == "About C1FlexGrid...");
                timer.Start();
                verb.Invoke();
            }
            timer.Dispose();
            Thread.CurrentThread.CurrentUICulture = saved;
            return texts;
        });
    }

    [Fact]
    public void AboutVerb_ShowsEvaluationBox_English()
    {
        var texts = RunAboutVerb("en-US");
        // texts[0] is the caption, because it is added before the label texts.
        Assert.Equal("About C1FlexGrid", texts[0]);
        Assert.Contains("VelteNor C1FlexGrid for the .NET Compact Framework", texts);
        // Only the prefix is fixed; the number after it comes from the control's assembly version.
        Assert.Contains(texts, t => t.StartsWith("Version: ") && t.Length > "Version: ".Length);
        Assert.Contains("NOT LICENSED. THIS IS AN EVALUATION VERSION", texts);
        Assert.Contains("You can use this product for a 30-day trial period.", texts);
    }

    [Fact]
    public void AboutVerb_ShowsEvaluationBox_Japanese()
    {
        var texts = RunAboutVerb("ja-JP");
        Assert.Equal("C1FlexGrid のバージョン情報", texts[0]);
        Assert.Contains("開発ライセンスが見つかりません。本製品は評価版です。", texts);
        Assert.Contains("評価目的のため、インストール後30日間のみ使用できます。", texts);
    }

    [Fact]
    public void Locale_JapaneseByPrefix_OthersFallBackToEnglish()
    {
        LicInfoStrings.ChangeStringsToLocale("ja-JP");
        // "ja-JP" is cut to its "ja" prefix and brings the 9-point font; "de-DE" has no strings of
        // its own and falls back to English at 8.25 points.
        Assert.Equal("ja", LicInfoStrings.StringLocale);
        Assert.Equal(9f, LicInfoStrings.FontSize);
        Assert.Equal("お問い合わせ", LicInfoStrings.strContactLink);

        LicInfoStrings.ChangeStringsToLocale("de-DE");
        Assert.Equal("en", LicInfoStrings.StringLocale);
        Assert.Equal(8.25f, LicInfoStrings.FontSize);
        Assert.Equal("Contact Us", LicInfoStrings.strContactLink);

        // Japanese is loaded first so that the empty code is a real change back to English.
        LicInfoStrings.ChangeStringsToLocale("ja");
        LicInfoStrings.ChangeStringsToLocale("");
        Assert.Equal("en", LicInfoStrings.StringLocale);
        Assert.Equal("NOT LICENSED. THIS IS AN EVALUATION VERSION", LicInfoStrings.strNotLicensedEval);
    }

    [Fact]
    public void Locale_SameCodeTwice_LoadsOnce()
    {
        LicInfoStrings.ChangeStringsToLocale("ja");
        LicInfoStrings.strGCCustomerName = "Kunde";   // every load resets it to null
        // Asking for the code already loaded reloads nothing, so the value set by hand survives.
        LicInfoStrings.ChangeStringsToLocale("ja");
        Assert.Equal("Kunde", LicInfoStrings.strGCCustomerName);

        // "ja-JP" is compared as given, not by its prefix, so it counts as a new code and reloads,
        // clearing the field.
        LicInfoStrings.ChangeStringsToLocale("ja-JP");
        Assert.Null(LicInfoStrings.strGCCustomerName);
    }
}
