// Stands in for OpenNETCF.Win32 (Smart Device Framework): window helpers over this process's
// Windows Forms windows, and the two bitmap headers as byte buffers.
using System;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;

namespace OpenNETCF.Win32
{
    public class Win32Window
    {
        public IntPtr Handle { get; private set; }

        static Control Find(Control.ControlCollection controls, Func<Control, bool> match)
        {
            foreach (Control c in controls)
            {
                if (match(c)) return c;
                Control inner = Find(c.Controls, match);
                if (inner != null) return inner;
            }
            return null;
        }

        static Control Find(Func<Control, bool> match)
        {
            foreach (Form f in Application.OpenForms.Cast<Form>().ToArray())
            {
                if (match(f)) return f;
                Control c = Find(f.Controls, match);
                if (c != null) return c;
            }
            return null;
        }

        public static IntPtr GetCapture()
        {
            Control c = Find(x => x.Capture);
            return c == null ? IntPtr.Zero : c.Handle;
        }

        // Top-level windows of this process by caption; there is no window class here.
        public static Win32Window FindWindow(string className, string windowName)
        {
            Form f = windowName == null ? null : Application.OpenForms.Cast<Form>().FirstOrDefault(x => x.Text == windowName);
            return f == null ? null : new Win32Window { Handle = f.Handle };
        }

        public static Rectangle GetWindowRect(IntPtr hWnd)
        {
            Control c = Control.FromHandle(hWnd);
            return c == null ? Rectangle.Empty : c.RectangleToScreen(new Rectangle(Point.Empty, c.Size));
        }

        public const int WM_PAINT = 15;

        /// <summary>
        /// Only WM_PAINT has any effect here: it repaints the control at once. Every other message
        /// is dropped and 0 is returned, whereas the Windows SendMessage delivers any message to
        /// the window procedure and returns that procedure's result.
        /// </summary>
        public static int SendMessage(IntPtr hWnd, int msg, int wParam, int lParam)
        {
            Control c = Control.FromHandle(hWnd);
            if (c != null && msg == WM_PAINT) c.Refresh();
            return 0;
        }
    }

    // BITMAPINFOHEADER, 40 bytes.
    public class BitmapInfoHeader
    {
        public readonly byte[] Data = new byte[40];
        public int Size { get { return BitConverter.ToInt32(Data, 0); } set { BitConverter.GetBytes(value).CopyTo(Data, 0); } }
        public int Width { get { return BitConverter.ToInt32(Data, 4); } set { BitConverter.GetBytes(value).CopyTo(Data, 4); } }
        public int Height { get { return BitConverter.ToInt32(Data, 8); } set { BitConverter.GetBytes(value).CopyTo(Data, 8); } }
        public short Planes { get { return BitConverter.ToInt16(Data, 12); } set { BitConverter.GetBytes(value).CopyTo(Data, 12); } }
        public short BitCount { get { return BitConverter.ToInt16(Data, 14); } set { BitConverter.GetBytes(value).CopyTo(Data, 14); } }
    }

    // BITMAPFILEHEADER, 14 bytes.
    public class BitmapFileHeader
    {
        public readonly byte[] Data = new byte[14];
        public short Type { get { return BitConverter.ToInt16(Data, 0); } set { BitConverter.GetBytes(value).CopyTo(Data, 0); } }
        public int Size { get { return BitConverter.ToInt32(Data, 2); } set { BitConverter.GetBytes(value).CopyTo(Data, 2); } }
        public int OffBits { get { return BitConverter.ToInt32(Data, 10); } set { BitConverter.GetBytes(value).CopyTo(Data, 10); } }
    }
}
