/*
 * List row that renders its title followed by a single row of coloured tag chips, using the base
 * item's cache and glyph handling. CheckCache draws the first title line with a fixed 6 px inset
 * and lays the tags out left to right below it. It then produces Selected and Normal the same way
 * the base item does.
 */
using System.Drawing;
using System.Collections.Generic;

namespace System.Windows.Forms
{

    public class ListItemTags : ListItemMobile
    {

        /// <summary>
        /// Drawn in list order; chips that do not fit in the row are not shown.
        /// </summary>
        public List<TagItem> Tags = new List<TagItem>();

        internal override void CheckCache()
        {
            if (Cache.Normal == null || Cache.Selected == null || !Valid) // If the cache has not been initialized or is not valid, it will do the following:
            {
                int _dotOffset = 6;

                Bitmap _temp = new Bitmap(Width, Height); // Creates a temporary bitmap for the item
                Graphics _graphics = Graphics.FromImage(_temp);
                _graphics.Clear(Color.White);
                using (Pen _linePen = new Pen(LineColor, 0.5f)) _graphics.DrawLine(_linePen, _dotOffset, _temp.Height - 1, _temp.Width, _temp.Height - 1); // Draws a bottom line

                SizeF _primarySize = _graphics.MeasureString(Text, PrimaryFont); // Measuers and draws the primary text
                string[] _lines = WrapText(Text, PrimaryFont, _graphics, Width - _dotOffset - 6);
                using (SolidBrush _primaryBrush = new SolidBrush(PrimaryColor)) _graphics.DrawString(_lines[0] + (_lines.Length > 1 ? "..." : string.Empty), PrimaryFont, _primaryBrush, _dotOffset, 6);
                

                // Layout stops at the first chip that would go past Width minus both insets, so
                // smaller tags after it are skipped too. With Width 200 (max 188) and chips of 60,
                // 70 and 50 px with 3 px gaps, the first two use 136 and the third would need 189.
                int max = _temp.Width - _dotOffset * 2;
                int used = 0;
                foreach (TagItem tag in Tags)
                {
                    // White matches the row background cleared above, so the chip corners blend
                    // in.
                    Bitmap _tag = tag.GetTag(Color.White);
                    if (used + _tag.Width + _dotOffset / 2 > max) break;

                    _graphics.DrawImage(_tag, _dotOffset + used, _dotOffset + (int)_primarySize.Height + 2);

                    used = used + _tag.Width + _dotOffset / 2;
                }


                // As in the base item, the clone is taken before the empty glyph is drawn, so only
                // Normal carries the empty glyph.
                Bitmap _selected = (Bitmap)_temp.Clone(); // Creates a new version selected bitmap with the dot... and sets it to the selected property
                Graphics _graphics2 = Graphics.FromImage(_selected);
                if (this.Parent.HasCheck)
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
                _graphics2.Dispose();
                Cache.Selected = _selected;
                if (this.Parent.HasCheck)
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
                _graphics.Dispose();
                Cache.Normal = _temp;
            }
        }
    }
}
