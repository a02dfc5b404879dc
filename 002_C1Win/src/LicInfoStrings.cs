/*
 * Holds the user-visible texts, link labels, web addresses and font settings of the about and
 * license dialogs in static fields, and fills them in for one language at a time.
 * ChangeStringsToLocale picks English or Japanese from a given code or from the current UI
 * culture, then calls the matching private setter; any other language gets English. Each setter
 * rewrites the same set of fields, so the last call wins for every reader. Until a setter has run,
 * the strings stay null and FontSize keeps its initializer of 8.25.
 */
using System;
using System.Windows.Forms;
using System.Drawing.Design;
using System.Drawing.Imaging;
using System.Windows.Forms.Design;

namespace C1.Win
{
    internal static class LicInfoStrings
    {
        /// <summary>
        /// Description and status lines of the dialog, assigned only by the locale setters.
        /// </summary>
        internal static string strC1StudioDescr;
        internal static string str30DayTrial;
        internal static string strLicensedTo;
        internal static string strLicensedVersion;

        /// <summary>
        /// Link targets; both setters assign identical values, so these do not change with the
        /// language.
        /// </summary>
        internal static string urlWebStore;
        internal static string urlHome;
        internal static string urlPurchase;
        internal static string urlUpdates;
        internal static string urlRegister;
        internal static string urlNewsgroup;
        internal static string urlContactUs;
        internal static string urlEULA;
        internal static string urlSupportOptions;
        internal static string urlResellers;

        internal static string strOnlineResources;
        internal static string strFontNameVerdana;
        internal static string strFontNameTahoma;
        internal static string strAboutFormCaption;
        internal static string strCopyUrl;
        internal static string strOK;
        internal static string strVersionLab;
        /// <summary>
        /// Both setters assign null to the customer name and company.
        /// </summary>
        internal static string strGCCustomerName;
        internal static string strGCCustomerCompany;
        internal static string strForEmailSupport;
        internal static string strNotLicensedEval;
        /// <summary>
        /// The two recompile strings are consecutive halves of one sentence, 1 then 2.
        /// </summary>
        internal static string strRecompileProgram1;
        internal static string strRecompileProgram2;
        internal static string strWaterMarkText;
        internal static string strContactLink;
        internal static string strHomeLink;
        internal static string strWebStoreLink;
        internal static string strNewsgroupLink;
        internal static string strCheckForUpdatesLink;
        internal static string strSupportLink;
        internal static string strResellersLink;

        /// <summary>
        /// Applies the English texts, sets an 8.25 font size and records "en" in StringLocale.
        /// </summary>
        private static void ChangeStringsToEnglishLocale()
        {
            StringLocale = "en";
            FontSize = 8.25f;

            // Contains a {0} format item, like strAboutFormCaption, so it needs one argument
            // supplied through String.Format.
            strNotLicensedMessagePopup = "{0} does not have a valid license. Please recompile the program with a licensed version of this product.";
            // The two literals are joined into a single sentence.
            str30DayTrial = "You can use this product " +
                            "for a 30-day trial period.";
            strAboutFormCaption = "About {0}";
            strC1StudioDescr = "This product is included in VelteNor Studio(TM) Mobile for .NET";
            strCheckForUpdatesLink = "Check for online updates";
            strContactLink = "Contact Us";
            strCopyUrl = "Copy URL";
            strFontNameTahoma = "Tahoma";
            strFontNameVerdana = "Verdana";
            strForEmailSupport = "For email support, please write to:";
            strGCCustomerCompany = null;
            strGCCustomerName = null;
            strHomeLink = "http://www.vendor.example/";
            strLicensedTo = "This product is licensed to:";
            strLicensedVersion = "Licensed Version";
            strNewsgroupLink = "Newsgroup";
            strNotLicensedEval = "NOT LICENSED. THIS IS AN EVALUATION VERSION";
            strOK = "OK";
            strOnlineResources = "Online Resources:";
            strRecompileProgram1 = "This dialog box will not be shown if you recompile the program";
            strRecompileProgram2 = "using a licensed version of this product.";
            strResellersLink = "Resellers";
            strSupportLink = "VelteNor Technical Support";
            strVersionLab = "Version:";
            strWaterMarkText = "Mobile;2.x";
            strWebStoreLink = "Web Store";

            urlContactUs = "http://www.vendor.example/pages.aspx?pagesID=31";
            urlEULA = "http://www.vendor.example/userpage/DesktopDefault.aspx?tabindex=0&tabsubindex=3&tabid=9";
            urlHome = "http://www.vendor.example/default.aspx";
            urlNewsgroup = "http://www.vendor.example/pages.aspx?pagesid=52";
            urlPurchase = "http://www.vendor.example/pages.aspx?pagesid=60";
            urlRegister = "http://www.vendor.example/userpage/DesktopDefault.aspx?tabindex=0&tabsubindex=2&tabid=9";
            urlResellers = "http://www.vendor.example/resellers.aspx?ResellerCode=1";
            urlSupportOptions = "http://www.vendor.example/Support.aspx?SupportCode=1";
            urlUpdates = "http://www.vendor.example/DownloadCenter/";
            urlWebStore = "http://www.vendor.example/store/";
        }

        /// <summary>
        /// Japanese counterpart: it assigns the same fields in the same order, uses a 9 font size
        /// and records "ja". A field added to only one setter keeps the previous language's value
        /// after a switch.
        /// </summary>
        private static void ChangeStringsToJapaneseLocale()
        {
            StringLocale = "ja";
            FontSize = 9f;

            strNotLicensedMessagePopup = "{0} は有効なライセンスを持っていません。製品の正規ライセンス版にてプログラムをリコンパイルしてください。";
            str30DayTrial = "評価目的のため、インストール後30日間のみ使用できます。";
            strAboutFormCaption = "{0} のバージョン情報";
            strC1StudioDescr = "This product is included in VelteNor Studio(TM) Mobile for .NET";
            strCheckForUpdatesLink = "修正版の確認";
            strContactLink = "お問い合わせ";
            strCopyUrl = "URLのコピー";
            strFontNameTahoma = "Tahoma";
            strFontNameVerdana = "Verdana";
            strForEmailSupport = "E-mail によるサポートはこちらへ：";
            strGCCustomerCompany = null;
            strGCCustomerName = null;
            strHomeLink = "http://www.vendor.example/";
            strLicensedTo = "本製品は以下の方にライセンスされています：";
            strLicensedVersion = "Licensed Version";
            strNewsgroupLink = "ニュースグループ";
            strNotLicensedEval = "開発ライセンスが見つかりません。本製品は評価版です。";
            strOK = "OK";
            strOnlineResources = "オンラインリソース：";
            strRecompileProgram1 = "このダイアログは、本製品の正規ライセンス版を使用して";
            strRecompileProgram2 = "プログラムをリコンパイルすることで表示されなくなります。";
            strResellersLink = "販売店一覧";
            strSupportLink = "テクニカルサポート";
            strVersionLab = "Version:";
            strWaterMarkText = "Mobile;2.x";
            strWebStoreLink = "Web Store";

            urlContactUs = "http://www.vendor.example/pages.aspx?pagesID=31";
            urlEULA = "http://www.vendor.example/userpage/DesktopDefault.aspx?tabindex=0&tabsubindex=3&tabid=9";
            urlHome = "http://www.vendor.example/default.aspx";
            urlNewsgroup = "http://www.vendor.example/pages.aspx?pagesid=52";
            urlPurchase = "http://www.vendor.example/pages.aspx?pagesid=60";
            urlRegister = "http://www.vendor.example/userpage/DesktopDefault.aspx?tabindex=0&tabsubindex=2&tabid=9";
            urlResellers = "http://www.vendor.example/resellers.aspx?ResellerCode=1";
            urlSupportOptions = "http://www.vendor.example/Support.aspx?SupportCode=1";
            urlUpdates = "http://www.vendor.example/DownloadCenter/";
            urlWebStore = "http://www.vendor.example/store/";
        }

        /// <summary>
        /// Code of the last applied language, "en" or "ja", or null before any setter has run;
        /// ChangeStringsToLocale compares against it to skip a repeat.
        /// </summary>
        internal static string StringLocale = null;

        /// <summary>
        /// Passing null reads CurrentUICulture.EnglishName in lower case. For example, "japanese
        /// (japan)" starts with "ja" and selects Japanese, while "english (united states)" selects
        /// English.
        /// </summary>
        internal static void ChangeStringsToLocale(string locale)
        {
            if (locale == null)
                locale = System.Globalization.CultureInfo.CurrentUICulture.EnglishName.ToLower();
            // The early return fires only when the argument equals the stored code exactly, such
            // as "en" after an English pass. A culture name like "english (united states)" never
            // equals it, so the setter runs again and reassigns the same values.
            if (locale == StringLocale)
                return;

            // Prefix matching means "en-US", "en" and "english" all select English, and the final
            // else makes English the fallback for every other value.
            if (locale.StartsWith("en"))
                ChangeStringsToEnglishLocale();
            else if (locale.StartsWith("ja"))
                ChangeStringsToJapaneseLocale();
            else
                ChangeStringsToEnglishLocale();
        }

        /// <summary>
        /// Assigned by both setters; null until ChangeStringsToLocale has run.
        /// </summary>
        internal static string strNotLicensedMessagePopup = null;
        /// <summary>
        /// Initial value matches the English setter, so the size is already the English one before
        /// any locale is applied.
        /// </summary>
        internal static float FontSize = 8.25f;

        internal static string endString1 = null;
        internal static string endString2 = null;
        internal static string endString3 = null;
    }
}
