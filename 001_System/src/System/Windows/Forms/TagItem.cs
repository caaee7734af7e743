/*
 * Small coloured label that renders itself on demand as a rounded chip with centred text. GetTag
 * measures the text, sizes a bitmap to it plus margins, and picks black or white text from the
 * brightness of the chip colour. Each call returns a new bitmap.
 */
using System.Drawing;

namespace System.Windows.Forms
{
    public class TagItem
    {

        private string text;
        private Color color;
        private static int HorizontalMargin = 4;
        private static int VerticalMargin = 2;
        private static Font Font = new Font("Microsoft Sans Serif", 7, FontStyle.Bold);

        public string Text
        {
            get { return this.text; }
            set { if (text != value) text = value; }
        }

        public Color Color
        {
            get { return this.color; }
            set { if (color != value) color = value; }
        }

        public TagItem()
        {
        }

        public Bitmap GetTag(Color BackgroundColor)
        {
            // A scratch bitmap only supplies a Graphics for measuring and is disposed before the
            // real bitmap is built.
            Bitmap _temp = new Bitmap(200, 200);
            Graphics _graphics = Graphics.FromImage(_temp);
            SizeF _size_of_string = _graphics.MeasureString(Text, Font);

            _graphics.Dispose();
            _temp.Dispose();

            // The chip size is the text size plus 4 px on each side horizontally and 2 px on each
            // side vertically.
            Bitmap _tag = new Bitmap((int)_size_of_string.Width + HorizontalMargin * 2, (int)_size_of_string.Height + VerticalMargin * 2);
            Graphics graphics = Graphics.FromImage(_tag);
            // Clearing to the caller's background fills the corners outside the rounded shape.
            graphics.Clear(BackgroundColor);

            Rectangle _fillRect = new Rectangle(0, 0, _tag.Width, _tag.Height);
            int _boundary = 105;
            // Weighted brightness selects the text colour: black above 150, white otherwise.
            // Yellow (255, 255, 0) gives 226, so black; navy (0, 0, 128) gives 15, so white.
            int _brightness = Convert.ToInt32((Color.R * 0.299) + (Color.G * 0.587) + (Color.B * 0.114));
            Color _targetColor = (255 - _brightness < _boundary) ? Color.Black : Color.White;

            using (Pen _pen = new Pen(Color))
            using (SolidBrush _brush = new SolidBrush(_targetColor))
            {
                // Passes the tag Color and a 4 by 4 corner size to the rounded-fill helper, then
                // centres the text on the result.
                CustomControls.GDIHelper.FillRoundedRectangle(graphics, _pen, Color, _fillRect, new Size(HorizontalMargin, HorizontalMargin));
                graphics.DrawString(this.Text, Font, _brush, (_tag.Width - _size_of_string.Width) / 2, (_tag.Height - _size_of_string.Height) / 2);
            }
            graphics.Dispose();

            return _tag;
        }
    }
}
