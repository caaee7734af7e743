// Stands in for OpenNETCF.Windows.Forms and OpenNETCF.Diagnostics (Smart Device Framework):
// the types the program names (ListBox2 and its ListItem, GroupBox, Stopwatch).
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace OpenNETCF.Windows.Forms
{
    public class ListItem
    {
        public string Text { get; set; }
        public Color ForeColor { get; set; }
    }

    public class ListBox2 : Control
    {
        public List<ListItem> Items { get; } = new List<ListItem>();
    }

    public class GroupBox : Panel
    {
    }
}

namespace OpenNETCF.Diagnostics
{
    public class Stopwatch : System.Diagnostics.Stopwatch
    {
    }
}
