using System;
using System.Drawing;
using System.Drawing.Drawing2D;

namespace CustomControls
{
    /// <summary>
    /// A gradient end point: position and colour, with 16-bit colour channels as GDI keeps them.
    /// </summary>
    public struct TRIVERTEX
    {
        public int x, y;
        public ushort Red, Green, Blue, Alpha;

        public TRIVERTEX(int x, int y, Color color)
        {
            this.x = x;
            this.y = y;
            Red = (ushort)(color.R << 8);
            Green = (ushort)(color.G << 8);
            Blue = (ushort)(color.B << 8);
            Alpha = (ushort)(color.A << 8);
        }

        internal Color Color
        {
            get { return Color.FromArgb(Red >> 8, Green >> 8, Blue >> 8); }
        }
    }

    /// <summary>
    /// A rectangle given by the indexes of its upper-left and lower-right vertices.
    /// </summary>
    public struct GRADIENT_RECT
    {
        public uint UpperLeft, LowerRight;

        public GRADIENT_RECT(uint upperLeft, uint lowerRight)
        {
            UpperLeft = upperLeft;
            LowerRight = lowerRight;
        }
    }

    public static class GDIHelper
    {
        public const uint GRADIENT_FILL_RECT_H = 0;
        public const uint GRADIENT_FILL_RECT_V = 1;

        /// <summary>
        /// Fills each rectangle with a linear blend between the colours of its two vertices, left
        /// to right (GRADIENT_FILL_RECT_H) or top to bottom (GRADIENT_FILL_RECT_V).
        /// </summary>
        public static bool GradientFill(IntPtr hdc, TRIVERTEX[] pVertex, uint dwNumVertex, GRADIENT_RECT[] pMesh, uint dwNumMesh, uint dwMode)
        {
            using (Graphics g = Graphics.FromHdc(hdc))
            {
                for (int i = 0; i < dwNumMesh; i++)
                {
                    TRIVERTEX a = pVertex[pMesh[i].UpperLeft], b = pVertex[pMesh[i].LowerRight];
                    Rectangle r = Rectangle.FromLTRB(Math.Min(a.x, b.x), Math.Min(a.y, b.y), Math.Max(a.x, b.x), Math.Max(a.y, b.y));
                    if (r.Width <= 0 || r.Height <= 0) continue;
                    using (LinearGradientBrush brush = new LinearGradientBrush(r, a.Color, b.Color,
                        dwMode == GRADIENT_FILL_RECT_V ? LinearGradientMode.Vertical : LinearGradientMode.Horizontal))
                    {
                        g.FillRectangle(brush, r);
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// Fills the rectangle with rounded corners, each corner an ellipse of the given size, and
        /// outlines it with the pen.
        /// </summary>
        public static void FillRoundedRectangle(Graphics graphics, Pen pen, Color color, Rectangle rect, Size size)
        {
            int w = Math.Max(1, Math.Min(size.Width, rect.Width)), h = Math.Max(1, Math.Min(size.Height, rect.Height));
            using (GraphicsPath path = new GraphicsPath())
            using (SolidBrush brush = new SolidBrush(color))
            {
                path.AddArc(rect.Left, rect.Top, w, h, 180, 90);
                path.AddArc(rect.Right - w, rect.Top, w, h, 270, 90);
                path.AddArc(rect.Right - w, rect.Bottom - h, w, h, 0, 90);
                path.AddArc(rect.Left, rect.Bottom - h, w, h, 90, 90);
                path.CloseFigure();
                graphics.FillPath(brush, path);
                graphics.DrawPath(pen, path);
            }
        }
    }
}
