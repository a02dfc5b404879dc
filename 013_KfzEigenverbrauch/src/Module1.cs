namespace Kfz_Eigenverbrauch
{
    using System;
    using System.IO;

    /// <summary>Names the form reads: the program's name in the caption and the settings file (fgVW).</summary>
    internal static class Module1
    {
        public static string appdatapath = Directory.CreateDirectory(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Kfz_Eigenverbrauch")).FullName;
        public static string Programmname = "- Eigenverbrauch";
        public static string dateiVerwaltung = Path.Combine(appdatapath, "Verwaltung.dat");
    }
}
