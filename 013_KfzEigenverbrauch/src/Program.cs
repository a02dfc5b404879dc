/*
 * Starts the message loop with a new Form1 on an STA thread.
 */
namespace Kfz_Eigenverbrauch
{
    internal static class Program
    {
        [System.STAThread]
        private static void Main() => System.Windows.Forms.Application.Run(new Form1());
    }
}
