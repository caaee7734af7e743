using System;
using System.Windows.Forms;

namespace CustomObjects
{
    /// <summary>
    /// Tells scanned input from typing: a scanner sends a code's keys in one quick burst. A key that
    /// comes after a pause starts a new entry (the box is emptied first); Enter or another control key
    /// after a pause is refused and dropped.
    /// </summary>
    public static class ScanInputOnly
    {
        public const int MaxGapMs = 100;
        private static TextBox lastBox;
        private static int lastTick;

        public static bool Verify(TextBox box, KeyPressEventArgs e)
        {
            int now = Environment.TickCount;
            bool burst = box == lastBox && unchecked(now - lastTick) <= MaxGapMs;
            lastBox = box;
            lastTick = now;
            if (burst)
                return true;
            if (!char.IsControl(e.KeyChar))
            {
                box.Text = "";
                return true;
            }
            e.Handled = true;
            return false;
        }
    }
}
