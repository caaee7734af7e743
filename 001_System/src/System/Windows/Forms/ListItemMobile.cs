/*
 * One row of the mobile list, holding a bold title, optional secondary text and a second title
 * placed at the bottom, all rendered into a pair of bitmaps kept in Cache. The setters for the
 * texts and the size clear Valid and invalidate the owning list, and CheckCache rebuilds both
 * bitmaps whenever one is missing or Valid is false. The Selected bitmap is a clone of the base
 * rendering with a filled check box or radio button drawn on it, and the Normal bitmap gets the
 * empty glyph. Clicks arrive through OnClicked, which either flips Checked or raises the item's
 * own event for the info area.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;

namespace System.Windows.Forms
{
    public class ListItemMobile : System.ComponentModel.Component
    {

        #region Fonts and Sizing

        /// <summary>
        /// Static styling shared by every item, so changing one value changes all rows the next
        /// time they are rendered.
        /// </summary>
        protected static System.Drawing.Color LineColor = System.Drawing.Color.FromArgb(200, 199, 204);

        protected static System.Drawing.Color PrimaryColor = System.Drawing.Color.Black;
        protected static System.Drawing.Color SecondaryColor = System.Drawing.Color.FromArgb(139, 139, 139);

        protected static System.Drawing.Font PrimaryFont = new System.Drawing.Font("Microsoft Sans Serif", 9, System.Drawing.FontStyle.Bold);
        protected static System.Drawing.Font SecondaryFont = new System.Drawing.Font("Microsoft Sans Serif", 8.5f, System.Drawing.FontStyle.Regular);

        /// <summary>
        /// Glyph images drawn at x = 2. Multi picks the pair: check boxes when true, radio buttons
        /// when false.
        /// </summary>
        protected static System.Drawing.Image Dot = CustomControls.Properties.Resources.Box_Checked;
        protected static System.Drawing.Image DotEmpty = CustomControls.Properties.Resources.Box_Unchecked;
        protected static System.Drawing.Image Radio = CustomControls.Properties.Resources.Radio_Checked;
        protected static System.Drawing.Image RadioEmpty = CustomControls.Properties.Resources.Radio_Unchecked;
        protected static System.Drawing.Image Arrow = CustomControls.Properties.Resources.ListBoxMobile_Arrow;
        #endregion

        public bool Checked = false;
        protected string text = "";
        protected string secondText;
        protected string secondTitle;
        /// <summary>
        /// Width and Height start at -1 and must hold positive values before CheckCache runs,
        /// because a Bitmap cannot be created with such a size; the collection's Add and Insert set
        /// them.
        /// </summary>
        protected int width = -1;
        protected int height = -1;
        protected string tag;
        protected System.Drawing.Font font;

        /// <summary>
        /// Holds the rendered Normal and Selected bitmaps, which CheckCache replaces.
        /// </summary>
        internal Cache Cache { get; set; }
        internal bool Multi = true;
        internal bool HasCheck = true;
        /// <summary>
        /// Cleared by every text and size setter so that the next CheckCache redraws.
        /// </summary>
        internal bool Valid = true;

        protected ListBoxMobile parent;


        public ListItemMobile()
        {
            Cache = new Cache();
            font = new Font("Tahoma", 9, FontStyle.Regular);
        }

        public override string ToString()
        {
            return text;
        }

        public string Text
        {
            get { return text; }
            set { text = value; Valid = false; if (parent != null) parent.Invalidate(); }
        }

        public string SecondText
        {
            get { return secondText; }
            set { secondText = value; Valid = false; if (parent != null) parent.Invalidate(); }
        }

        public string SecondTitle
        {
            get { return secondTitle; }
            set { secondTitle = value; Valid = false; if (parent != null) parent.Invalidate(); }
        }

        internal int Width
        {
            get { return width; }
            set { width = value; Valid = false; if (parent != null) parent.Invalidate(); }
        }

        internal int Height
        {
            get { return height; }
            set { height = value; Valid = false; if (parent != null) parent.Invalidate(); }
        }

        public string Tag
        {
            // Unlike the other setters, changing Tag neither clears Valid nor repaints, because
            // CheckCache does not draw it.
            get { return tag; }
            set { tag = value; }
        }

        internal ListBoxMobile Parent
        {
            get { return parent; }
            set { parent = value; }
        }

        /// <summary>
        /// Greedy word wrap on single spaces. A word wider than the limit gets a line to itself.
        /// </summary>
        public string[] WrapText(string Text, System.Drawing.Font Font, Graphics Graphics, int MaxWidth)
        {

            List<string> strings = new List<string>();
            List<string> tempWords = new List<string>();

            // Splits on single spaces only. An empty Text gives one empty word, so the result
            // always has at least one line; a null Text would throw here.
            string[] originalLines = Text.Split(' ');

            foreach (string word in originalLines)
            {
                string _temp = string.Join(" ", tempWords.ToArray(), 0, tempWords.Count);
                // The current line is measured with a trailing space, so the test is line plus
                // space plus next word. With MaxWidth 206 the limit is 193, so a 150 px line
                // followed by a 50 px word breaks.
                SizeF size = Graphics.MeasureString(_temp + " ", Font);
                SizeF size2 = Graphics.MeasureString(word, Font);


                if (tempWords.Count > 0 && (size.Width + size2.Width) > (MaxWidth - 13)) // breaks at "(MaxWidth - 13) to prevent anything going past the textbox"
                {
                    strings.Add(string.Join(" ", tempWords.ToArray(), 0, tempWords.Count));
                    tempWords = new List<string>();

                }
                tempWords.Add(word);
            }

            if (tempWords.Count > 0)
            { // This statement explains that if there are any words left that havent been added, it will just create a new line with the remaining words.
                strings.Add(string.Join(" ", tempWords.ToArray(), 0, tempWords.Count));
                tempWords = new List<string>();
            }

            return strings.ToArray();
        }

        internal virtual void CheckCache()
        {
            if (Cache.Normal == null || Cache.Selected == null || !Valid) // If the cache has not been initialized or is not valid, it will do the following:
            {
                // Left inset for the text and the bottom line: 28 px leaves room for the glyph at
                // x = 2, and 6 px is used when the list shows no glyphs.
                int _dotOffset = 28;
                if (!Parent.HasCheck) _dotOffset = 6;

                Bitmap _temp = new Bitmap(Width, Height); // Creates a temporary bitmap for the item
                Graphics _graphics = Graphics.FromImage(_temp);
                _graphics.Clear(Color.White);
                using (Pen _linePen = new Pen(LineColor, 0.5f)) _graphics.DrawLine(_linePen, _dotOffset, _temp.Height - 1, _temp.Width, _temp.Height - 1); // Draws a bottom line

                SizeF _primarySize = _graphics.MeasureString(Text, PrimaryFont); // Measuers and draws the primary text
                // The wrap width excludes the inset and a 6 px right margin; for Width 240 with
                // glyphs that is 206. Only the first line is drawn, with "..." added when more
                // lines exist.
                string[] _lines = WrapText(Text, PrimaryFont, _graphics, Width - _dotOffset - 6);
                using (SolidBrush _primaryBrush = new SolidBrush(PrimaryColor)) _graphics.DrawString(_lines[0] + (_lines.Length > 1 ? "..." : string.Empty), PrimaryFont, _primaryBrush, _dotOffset, 6);

                if (!string.IsNullOrEmpty(SecondText))     // If there is secondary text to be drawn, it will be drawn
                {
                    // Secondary text shows at most two lines, starting 10 px below the title; the
                    // second line gets "..." when the wrap produced three or more lines.
                    string[] _wrap = WrapText(SecondText, SecondaryFont, _graphics, Width - _dotOffset - 6);
                    if (_wrap.Length > 1)
                        for (int i = 0; i < 2; i++)
                        {
                            SizeF _stringSize = _graphics.MeasureString(_wrap[i], SecondaryFont);
                            using (SolidBrush _secondaryBrush = new SolidBrush(SecondaryColor)) _graphics.DrawString(_wrap[i] + (i == 1 && _wrap.Length > 2 ? "..." : string.Empty), SecondaryFont, _secondaryBrush, _dotOffset, _primarySize.Height + 6 + 4 + _stringSize.Height * i);
                        }
                    else
                        using (SolidBrush _secondaryBrush = new SolidBrush(SecondaryColor)) _graphics.DrawString(_wrap[0], SecondaryFont, _secondaryBrush, _dotOffset, _primarySize.Height + 6 + 4);

                }

                if (!string.IsNullOrEmpty(SecondTitle)) // If there is a second title to be drawn, it will be drawn
                {
                    SizeF _secondTitleSize = _graphics.MeasureString(SecondTitle, SecondaryFont);
                    // The second title is placed 4 px above the bottom edge of the row.
                    using (SolidBrush _titleBrush = new SolidBrush(SecondaryColor)) _graphics.DrawString(SecondTitle, SecondaryFont, _titleBrush, _dotOffset, _temp.Height - _secondTitleSize.Height - 4);
                }

                // The arrow is drawn 20 px from the right edge and centred vertically.
                _graphics.DrawImage(Arrow, _temp.Width - 20, (_temp.Height - Arrow.Height) / 2);

                Bitmap _selected = (Bitmap)_temp.Clone(); // Creates a new version selected bitmap with the dot... and sets it to the selected property
                Graphics _graphics2 = Graphics.FromImage(_selected);
                // Glyphs are assumed to be 24 px tall for vertical centring, so a 60 px row puts
                // them at y = 18.
                if (Parent.HasCheck)
                {
                    if (Multi == true)
                    {
                        _graphics2.DrawImage(Dot, 2, (_selected.Height - 24) / 2);
                    }
                    else
                    {
                        _graphics2.DrawImage(Radio, 2, (_selected.Height - 24) / 2);
                    }
                }
                Cache.Selected = _selected;
                _graphics2.Dispose();

                // The empty glyph goes onto the original only after cloning, so Selected never
                // carries it.
                if (Parent.HasCheck)
                {
                    if (Multi == true)
                    {
                        _graphics.DrawImage(DotEmpty, 2, (_selected.Height - 24) / 2);
                    }
                    else
                    {
                        _graphics.DrawImage(RadioEmpty, 2, (_selected.Height - 24) / 2);
                    }
                }
                Cache.Normal = _temp;
                _graphics.Dispose();
            }
        }

        private EventHandler OnItemClickedEvent;
        internal void OnClicked(bool IsInfo)
        {
            // Info clicks raise the item's OnItemClicked event and leave Checked alone; any other
            // click flips Checked, in either selection mode.
            if (IsInfo)
            {
                if (OnItemClickedEvent != null)
                {
                    OnItemClickedEvent.Invoke(this, EventArgs.Empty);
                }
            }
            else
            {
                Checked = !Checked;
            }
        }

        public event EventHandler OnItemClicked
        {
            add { OnItemClickedEvent += value; }
            remove { OnItemClickedEvent -= value; }
        }

    }

}
