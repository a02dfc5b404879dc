/*
 * Declares one read-write SupportInfo string for implementing types.
 */
using System.Windows.Forms;

namespace C1.Win
{
    internal interface IC1CompactSupportInfo
    {
        string SupportInfo { get; set; }
    }
}
