/*
 * Draws an owner-drawn list whose rows show a primary line, an optional secondary line, coloured
 * tag labels and an optional header/value pair. Items are kept in the nested ItemCollectionAdv,
 * whose Add, Insert, Remove and Clear call back into the list's RefreshItems. Each row's height
 * comes from ListItemAdv.GetHeight, and OnDrawItem paints that row. Both use the same width budget
 * (Width - 8), the same word wrapping (WrapText) and the same tag-placement test (TagsOnTop), so
 * the measured height and the painted layout only agree while these stay in step. ListItemAdvText,
 * ListItemAdvTag and ListItemAdvAuxText are plain holders for the pieces of text one item shows.
 */
using System;
using System.Drawing.Imaging;
using System.Drawing;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Windows.Forms;

namespace System.Windows.Forms
{
    /// <summary>
    /// List control that keeps its items in an ItemCollectionAdv, measures each row through the
    /// item itself and paints rows with a GDI gradient, tags, text and a separator line.
    /// </summary>
    public class ListBoxAdv : OwnerDrawnListAdv
    {
        /// <summary>
        /// Added to the row rectangle's X in OnDrawItem, so the gradient's right edge (r.Right)
        /// reaches this many pixels past the row bounds. Text itself is drawn at a fixed x of 4.
        /// </summary>
        public const int DRAW_OFFSET = 4;
        private ImageList imageList;
        ImageAttributes imageAttr = new ImageAttributes();
        private bool wrapText;
        private ItemCollectionAdv itemList;
        private Color colorEvenItem;
        /// <summary>
        /// Rebuilt by the EvenItemColor setter whenever the colour changes; the old brush is
        /// disposed first.
        /// </summary>
        private Brush evenItemBrush;
        private Color lineColor;
        /// <summary>
        /// OnDrawItem reads its Width to inset the gradient and draws the separator with it, so it
        /// must exist before the first paint. The constructor creates it by assigning LineColor.
        /// </summary>
        private Pen penLine;
        private bool showLines;

        /// <summary>
        /// Returns the collection as it stands. Both BaseItems and the constructor create it
        /// lazily, so only one instance ever exists.
        /// </summary>
        public ItemCollectionAdv Items
        {
            get
            {
                return this.itemList;
            }
        }

        /// <summary>
        /// Creates the collection on first use, so it is available even when read before the
        /// constructor body runs.
        /// </summary>
        protected override IList BaseItems
        {
            get {
                if (this.itemList == null)
                    this.itemList = new ItemCollectionAdv(this);
                return this.itemList;
            }
        }

        public Color EvenItemColor
        {
            get
            {
                return this.colorEvenItem;
            }
            // Nothing happens when the colour is unchanged. Otherwise the previous brush is
            // disposed, a new one is built and the control repaints.
            set
            {
                if (this.colorEvenItem != value)
                {
                    this.colorEvenItem = value;
                    if (this.evenItemBrush != null)
                    {
                        this.evenItemBrush.Dispose();
                    }
                    this.evenItemBrush = new SolidBrush(value);
                    this.Invalidate();
                }
            }
        }

        public Color LineColor
        {
            get
            {
                return this.lineColor;
            }
            // The old pen is disposed and replaced only when the colour really changes, and the
            // control is then invalidated.
            set
            {
                if (this.lineColor != value)
                {
                    this.lineColor = value;
                    if (this.penLine != null)
                    {
                        this.penLine.Dispose();
                    }
                    this.penLine = new Pen(value);
                    this.Invalidate();
                }
            }
        }

        public bool ShowLines
        {
            get
            {
                return showLines;
            }
            // This setter does not call Invalidate. The new value is first used on the next paint,
            // both for the separator line and for the background-image slice in OnDrawItem.
            set
            {
                showLines = value;
            }
        }

        public bool WrapText
        {
            get
            {
                return this.wrapText;
            }
            // This flag is read only by GetItemHeight(), where it doubles the base line height. No
            // repaint is requested here.
            set
            {
                this.wrapText = value;
            }
        }

        public ImageList ImageList
        {
            get
            {
                return this.imageList;
            }
            // Each item's internal imageList field is pointed at the new list. ItemHeight can only
            // grow here because of Math.Max. For example, 32-pixel images with ItemHeight 20 give
            // 34, while clearing the list keeps the larger of the font-based height and the
            // current value.
            set
            {
                this.imageList = value;
                for (int i = 0; i < this.Items.Count; i++)
                {
                    this.Items[i].imageList = this.imageList;
                }
                if (this.imageList != null)
                {
                    this.ItemHeight = Math.Max(this.imageList.ImageSize.Height + 2, this.ItemHeight);
                }
                else
                {
                    this.ItemHeight = Math.Max(this.GetItemHeight(), this.ItemHeight);
                }
            }
        }

        /// <summary>
        /// Colours are set through their properties so that the even-row brush and the line pen are
        /// created. The base ItemHeight is raised to at least the height of one measured line of
        /// the control font.
        /// </summary>
        public ListBoxAdv()
        {
            ShowScrollbar = true;
            ForeColor = SystemColors.ControlText;
            EvenItemColor = SystemColors.Control;
            LineColor = SystemColors.ControlText;
            BackColor = SystemColors.Window;
            showLines = true;
            Width = 100;
            Height = 100;
            using (var g = CreateGraphics())
            {
                ItemHeight = Math.Max((int)g.MeasureString("A", Font).Height, ItemHeight);
            }
            if (itemList == null)
                this.itemList = new ItemCollectionAdv(this);
        }

        /// <summary>
        /// The item is added through the collection, which already calls RefreshItems, and the list
        /// is then invalidated so the new row is painted.
        /// </summary>
        internal ListItemAdv AddItem(ListItemAdv item)
        {
            itemList.Add(item);
            this.Invalidate(); // force redraw on add
            return item;
        }
        /// <summary>
        /// Passes through to the base property without change.
        /// </summary>
        public override int ItemHeight
        {
            get { return base.ItemHeight; }
            set
            {
                base.ItemHeight = value;
            }
        }
        /// <summary>
        /// Per-row height supplied to the base list. An index at or past the end gives 0; a valid
        /// index asks the item to measure itself against the current control Width.
        /// </summary>
        protected override int GetItemHeight(int Index)
        {
            return (Index < itemList.Count) ? itemList[Index].GetHeight(Width) : 0;
        }
        /// <summary>
        /// Paints one row in this order: background gradient (and optional background image slice),
        /// tags or header/value pair, primary and secondary text, separator line. lineHeight is the
        /// running y position that each block advances, and tLineHeight is the space left for the
        /// text block. Indexes outside the item list are ignored before anything is drawn.
        /// </summary>
        protected override void OnDrawItem(object sender, DrawItemEventArgs e)
        {
            Brush brush2;
            Brush brush = brush2 = null;
            Brush value = null;
            ListItemAdv item = null;
            // r is a copy of the row bounds. Only its X is shifted; Y, Height and Bottom match
            // e.Bounds.
            Rectangle r = e.Bounds;
            r.X += DRAW_OFFSET;
            if ((e.Index > -1) && (e.Index < this.itemList.Count))
            {
                item = this.itemList[e.Index];
            }
            else
            {
                return;
            }

            // Only a state of exactly Selected, with no other flag such as Focus, takes this
            // branch. Any combined state is painted as an unselected row.
            if (e.State == DrawItemState.Selected)
            {
                CustomControls.TRIVERTEX[] vertex = new CustomControls.TRIVERTEX[2];
                double scaleF = 1.7;
                int tempColor = (int)(this.BackColor.R * scaleF) | ((int)(this.BackColor.G * scaleF) << 8) | ((int)(this.BackColor.B * scaleF) << 16);
                    Color.FromArgb(tempColor);
                // The selected gradient runs from a fixed colour at the top-left vertex to
                // BackColor at the bottom-right vertex. Both vertices are inset vertically by the
                // line pen width, and mode 1 is passed to the fill.
                vertex[0] = new CustomControls.TRIVERTEX(0, (int)(r.Y + penLine.Width), Color.FromArgb(63, 149, 253));
                vertex[1] = new CustomControls.TRIVERTEX(r.Right, (int)(r.Bottom - penLine.Width), this.BackColor);
                CustomControls.GRADIENT_RECT[] gRects_h = new CustomControls.GRADIENT_RECT[1];
                gRects_h[0] = new CustomControls.GRADIENT_RECT(0, 1);
                CustomControls.GRADIENT_RECT[] gRects_v = gRects_h;
                // The HDC must be released before any more GDI+ drawing on e.Graphics, because the
                // Graphics cannot be used while its device context is held.
                IntPtr ptr = e.Graphics.GetHdc();
                CustomControls.GDIHelper.GradientFill(ptr, vertex, (uint)vertex.Length, gRects_v, (uint)gRects_v.Length, 1);
                e.Graphics.ReleaseHdc(ptr);
                // In a selected row every text part is drawn in HighlightText, whatever colours
                // the item defines.
                brush = new SolidBrush(SystemColors.HighlightText);
                brush2 = new SolidBrush(SystemColors.HighlightText);
                value = new SolidBrush(SystemColors.HighlightText);

            }
            else
            {
                CustomControls.TRIVERTEX[] vertex = new CustomControls.TRIVERTEX[2];
                double scaleF = 1.7;
                // Each channel is scaled by 1.7, capped at 255 and packed as an opaque ARGB
                // value.
                int tempColor = Color.FromArgb(Math.Min(255, (int)(this.BackColor.R * scaleF)), Math.Min(255, (int)(this.BackColor.G * scaleF)), Math.Min(255, (int)(this.BackColor.B * scaleF))).ToArgb();
                var tcol = Color.FromArgb(tempColor);
                // Worked example: BackColor (100, 120, 200) becomes a top colour of (170, 204,
                // 255), with blue capped at 255, fading down to (100, 120, 200).
                vertex[0] = new CustomControls.TRIVERTEX(0, (int)(r.Y + penLine.Width), tcol);
                vertex[1] = new CustomControls.TRIVERTEX(r.Right, (int)(r.Bottom - penLine.Width), this.BackColor);
                CustomControls.GRADIENT_RECT[] gRects_h = new CustomControls.GRADIENT_RECT[1];
                gRects_h[0] = new CustomControls.GRADIENT_RECT(0, 1);
                CustomControls.GRADIENT_RECT[] gRects_v = gRects_h;
                IntPtr ptr = e.Graphics.GetHdc();
                CustomControls.GDIHelper.GradientFill(ptr, vertex, (uint)vertex.Length, gRects_v, (uint)gRects_v.Length, 1);
                e.Graphics.ReleaseHdc(ptr);
                // The slice of the image is taken from the row's own vertical span and drawn at
                // r.Y + 1, so the image lines up across rows as one continuous background. With
                // lines shown, the slice is one pixel shorter and starts one pixel lower.
                if (this.BackgroundImage != null)
                { 
                    Rectangle dest;
                    if (showLines)
                    {
                        dest = new Rectangle(0, r.Y + 1, this.Width, r.Height - 1);
                    }
                    else
                    {
                        dest = new Rectangle(0, r.Y, this.Width, r.Height);
                    }
                    e.Graphics.DrawImage(this.BackgroundImage, 0, r.Y+1, dest, GraphicsUnit.Pixel);   
                }

                // brush2 and value stay null when the item has no secondary text or aux text. They
                // are only used in paths that require those parts to exist.
                brush = new SolidBrush(item.PrimaryText.Color);
                if (item.SecondaryText != null)
                    brush2 = new SolidBrush(item.SecondaryText.Color);
                if (item.AuxText != null)
                    value = new SolidBrush(item.AuxText.Color);
                    
            }
            // With no secondary text its size is 0 by 0. That zero width is what the secondary
            // wrap test below relies on to skip it.
            SizeF PrimaryTextSize = e.Graphics.MeasureString(item.PrimaryText.Text, item.PrimaryText.Font);
            SizeF SecondaryTextSize = (item.SecondaryText == null) ? new SizeF(0, 0) : e.Graphics.MeasureString(item.SecondaryText.Text, item.SecondaryText.Font);
            int PrimaryTextWidth = 0;
            int SecondaryTextWidth = 0;
            bool WrapPrimaryText = false;
            string[] PrimaryTextLines = new string[] { };
            bool WrapSecondaryText = false;
            string[] SecondaryTextLines = new string[] { };

            // Text wider than Width - 8 is split into lines. For example, with Width 150 the limit
            // is 142, and a 160-pixel primary line is wrapped and treated as exactly 142 wide for
            // the aux-fit test below.
            if (PrimaryTextSize.Width > (Width - 8))
            {
                PrimaryTextLines = item.WrapText(item.PrimaryText.Text, item.PrimaryText.Font, e.Graphics, Width - 8);
                WrapPrimaryText = true;
                PrimaryTextWidth = Width - 8;
            }
            else
            {
                PrimaryTextLines = new string[] { item.PrimaryText.Text };
                PrimaryTextWidth = (int)PrimaryTextSize.Width;
            }
            if (SecondaryTextSize.Width > 0 && SecondaryTextSize.Width > (Width - 8))
            {
                SecondaryTextLines = item.WrapText(item.SecondaryText.Text, item.SecondaryText.Font, e.Graphics, Width - 8);
                WrapSecondaryText = true;
                SecondaryTextWidth = Width - 8;
            }
            else
            {
                if (item.SecondaryText != null)
                    SecondaryTextLines = new string[] { item.SecondaryText.Text };
                SecondaryTextWidth = (int)SecondaryTextSize.Width;
            }

            // TagsOnTop measures with its own Graphics, but it uses the same widths as this
            // method. It returns false when the item has no tags.
            bool TagsOnTop = item.TagsOnTop(Width);

            bool TagsWontDraw = false;
            // Content starts 4 pixels below the row top.
            int lineHeight = r.Y + 4;
            if (item.Tags.Count > 0)
            {
                int TagItemSpace = 8;
                int TagItemOffY = 0;

                List<List<ListItemAdvTag>> TagsToDraw = new List<List<ListItemAdvTag>>();
                List<ListItemAdvTag> TagDraw = new List<ListItemAdvTag>();
                // Tags are packed greedily into rows. Each tag counts as its text width + 4 + 8.
                foreach (ListItemAdvTag tag in item.Tags)
                {
                    SizeF MeasuredSize = e.Graphics.MeasureString(tag.Text, tag.Font);
                    int tempOff = 0;
                    tempOff = (int)MeasuredSize.Width + 4 + TagItemSpace;
                    int TempSum = 0;
                    foreach (ListItemAdvTag t in TagDraw)
                    {
                        TempSum += ((int)e.Graphics.MeasureString(t.Text, t.Font).Width) + 4 + TagItemSpace;
                    }
                    // A new row starts when the current row's total plus this tag exceeds Width.
                    // With Width 100 and tags of widths 30, 30 and 30, each counting 42: 42 + 42 =
                    // 84 fits, while 84 + 42 = 126 does not, so the third tag opens a second row.
                    if ((TempSum + tempOff) > Width)
                    {
                        TagsToDraw.Add(TagDraw);
                        int TempHeight = 0;
                        foreach (ListItemAdvTag t in TagDraw)
                        {
                            int tmpHeight = (int)e.Graphics.MeasureString(t.Text, t.Font).Height + 4;
                            if (tmpHeight > TempHeight)
                                TempHeight = tmpHeight;
                        }
                        TagItemOffY += TempHeight + 4;
                        TagDraw = new List<ListItemAdvTag>();
                    }
                    TagDraw.Add(tag);
                }
                // The last, partly filled row is kept here, because the loop only stores a row
                // when a later tag overflows it.
                if (TagDraw.Count > 0)
                {
                    TagsToDraw.Add(TagDraw);
                    int TempHeight = 0;
                    foreach (ListItemAdvTag t in TagDraw)
                    {
                        int tmpHeight = (int)e.Graphics.MeasureString(t.Text, t.Font).Height + 4;
                        if (tmpHeight > TempHeight)
                            TempHeight = tmpHeight;
                    }
                    TagItemOffY += TempHeight + 4;
                    TagDraw = new List<ListItemAdvTag>();
                }

                // Tags on top are drawn row by row, starting at x = 4 and at the current
                // lineHeight. Each row is as tall as its tallest tag, and rows are 4 pixels apart.
                if (TagsOnTop)
                {
                    foreach (List<ListItemAdvTag> tagitem in TagsToDraw)
                    {
                        int xoff = 4;
                        int HeightWraped = 0;
                        foreach (ListItemAdvTag tag in tagitem)
                        {
                            using (StringFormat s = new StringFormat())
                            {
                                s.Alignment = StringAlignment.Center;
                                s.LineAlignment = StringAlignment.Center;
                                Rectangle r2 = new Rectangle();
                                SizeF MeasuredSize = e.Graphics.MeasureString(tag.Text, tag.Font);
                                int tempHeight = ((int)MeasuredSize.Height + 4);
                                if (tempHeight > HeightWraped)
                                    HeightWraped = tempHeight;
                                // Each tag box is its text size plus 4 in each direction. Boxes
                                // are spaced 4 pixels apart, although packing reserved 12 per tag.
                                int tempwidth = ((int)MeasuredSize.Width + 4);
                                r2.X = xoff;
                                r2.Y = lineHeight;
                                r2.Height = tempHeight;
                                r2.Width = tempwidth;
                                int d = 105;
                                // Brightness uses weights 0.299, 0.587 and 0.114. Text is black
                                // when brightness exceeds 150 and white otherwise. For example,
                                // yellow (255, 255, 0) gives 226, so 29 < 105 and the text is
                                // black, while blue (0, 0, 255) gives 29, so the text is white.
                                double luma = (tag.TagColor.R * .299) + (tag.TagColor.G * .587) + (tag.TagColor.B * .114);
                                int res = Convert.ToInt32((luma));

                                Color c = ((255 - res) < d) ? Color.Black : Color.White;

                                using (Pen tagPen = new Pen(tag.TagColor))
                                using (SolidBrush textBrush = new SolidBrush(c))
                                {
                                    CustomControls.GDIHelper.FillRoundedRectangle(e.Graphics, tagPen,
                                            tag.TagColor, r2, new Size(4, 4));

                                    e.Graphics.DrawString(tag.Text, tag.Font,
                                        textBrush, r2, s);
                                }
                                xoff += tempwidth + 4;

                            }
                        }
                        // Moves the y position below this tag row. The extra 4 after the last row
                        // is taken back before the text is laid out.
                        lineHeight += HeightWraped + 4;
                    }
                }
                else if (TagsToDraw.Count > 0)
                {
                    int xoff = r.Width;
                    foreach (ListItemAdvTag tag in TagsToDraw[0])
                    {
                        using (StringFormat s = new StringFormat())
                        {
                            s.Alignment = StringAlignment.Center;
                            s.LineAlignment = StringAlignment.Center;
                            Rectangle r2 = new Rectangle();
                            SizeF MeasuredSize = e.Graphics.MeasureString(tag.Text, tag.Font);

                            // Each tag box is centred vertically in the row on its own height.
                            int yoff = r.Y + ((r.Height - ((int)MeasuredSize.Height + 4)) / 2);
                            int tempHeight = ((int)MeasuredSize.Height + 4);
                            int tempWidth = ((int)MeasuredSize.Width + 4);

                            // For example, r.Width 200 and a first tag 30 wide give a box 34 wide
                            // at x = 200 - 38 = 162. The next tag ends 4 pixels to its left.
                            xoff = xoff - (tempWidth + 4);
                            r2.X = xoff;
                            r2.Y = yoff;
                            r2.Height = tempHeight;
                            r2.Width = tempWidth;
                            int d = 105;
                            double luma = (tag.TagColor.R * .299) + (tag.TagColor.G * .587) + (tag.TagColor.B * .114);
                            int res = Convert.ToInt32((luma));

                            Color c = ((255 - res) < d) ? Color.Black : Color.White;


                            using (Pen tagPen = new Pen(tag.TagColor))
                            using (SolidBrush textBrush = new SolidBrush(c))
                            {
                                CustomControls.GDIHelper.FillRoundedRectangle(e.Graphics, tagPen,
                                    tag.TagColor, r2, new Size(4, 4));

                                e.Graphics.DrawString(tag.Text, tag.Font,
                                    textBrush, r2, s);
                            }
                        }
                    }
                }
            }
            else if (item.AuxText != null)
            {
                SizeF HeaderSize = e.Graphics.MeasureString(item.AuxText.HeaderText, item.AuxText.Font);
                SizeF TextSize = e.Graphics.MeasureString(item.AuxText.Text, item.AuxText.Font);
                int auxMaxSize = (int)((HeaderSize.Width < TextSize.Width) ? (TextSize.Width) : HeaderSize.Width);
                int wh = (SecondaryTextWidth > PrimaryTextWidth) ? SecondaryTextWidth : PrimaryTextWidth;
                // The pair fits on the right when its wider part is no wider than Width - 8 minus
                // the widest text line. For example, Width 200 with text 120 wide leaves 72, so an
                // 80-pixel value moves the pair below the text as "Header: value".
                if (auxMaxSize > (Width - 8 - wh))
                {
                    TagsWontDraw = true;
                }
                else
                {
                    using (StringFormat s = new StringFormat())
                    {
                        SizeF HeaderSizeF = e.Graphics.MeasureString(item.AuxText.HeaderText, item.AuxText.Font);
                        SizeF TextSizeF = e.Graphics.MeasureString(item.AuxText.Text, item.AuxText.Font);
                        // Centres two header-height lines with a 4-pixel gap in the row.
                        int yoff = (int)(r.Y + (r.Height - (HeaderSizeF.Height * 2 + 4)) / 2);
                        // The header is right-aligned 8 pixels from the edge, and the value is
                        // centred under it. For example, a header 40 wide and a value 20 wide both
                        // centre at r.Width - 28.
                        e.Graphics.DrawString(item.AuxText.HeaderText, item.AuxText.Font,
                                value, (int)(r.Width - HeaderSizeF.Width) - 8, yoff, s);
                        e.Graphics.DrawString(item.AuxText.Text, item.AuxText.Font,
                                value, (int)(r.Width - (HeaderSizeF.Width + TextSizeF.Width) / 2) - 8, yoff + HeaderSizeF.Height + 4, s);
                    }
                }
            }
            // Header width, used to place the value after "Header:" when the pair is drawn below
            // the text.
            SizeF headersize = (item.AuxText == null) ?
                new SizeF(0, 0) : e.Graphics.MeasureString(item.AuxText.HeaderText, item.AuxText.Font);
            if (TagsOnTop)
            {
                // Removes the gap added after the last tag row.
                lineHeight -= 4;
            }
            // The space left below the tags. Unwrapped text is centred in it when it fits and
            // nothing is drawn below it, and otherwise is top aligned.
            int tLineHeight = r.Bottom - lineHeight;
            // With only a primary line, wrapped lines are stacked from the top of the free space.
            // Each line advances by the measured single-line height + 2.
            if (item.SecondaryText == null)
            {
                if (WrapPrimaryText)
                {
                    foreach (string str in PrimaryTextLines)
                    {
                        e.Graphics.DrawString(str, item.PrimaryText.Font, brush, 4, lineHeight);
                        lineHeight += (int)PrimaryTextSize.Height + 2;
                    }
                }
                else
                {
                    // Example: with no tags, a row from y 0 to 40 gives lineHeight 4 and
                    // tLineHeight 36. A 14-pixel line is then drawn at 4 + (36 - 14) / 2 = 15.
                    int temp_y = (PrimaryTextSize.Height > tLineHeight) ? 
                        lineHeight : lineHeight + (TagsWontDraw ? 0 : (tLineHeight - (int)PrimaryTextSize.Height) / 2);
                    e.Graphics.DrawString(item.PrimaryText.Text, item.PrimaryText.Font, brush, 4, temp_y);
                    lineHeight += (int)PrimaryTextSize.Height + 2;
                }
                // TagsWontDraw is set only in the aux branch, so AuxText is non-null here.
                if (TagsWontDraw)
                {
                    e.Graphics.DrawString(item.AuxText.HeaderText + ":", item.AuxText.Font,
                                value, 4, lineHeight);
                    e.Graphics.DrawString(item.AuxText.Text, item.AuxText.Font, value, 4+headersize.Width+4, lineHeight);
                }
            }
            else
            {
                int PrimaryTempHeight = ((int)PrimaryTextSize.Height + 2) * PrimaryTextLines.Length;
                int SecondaryTempHeight = ((int)SecondaryTextSize.Height + 2) * SecondaryTextLines.Length;
                // Primary and secondary blocks are centred together as one block. The aux header
                // height, when drawn below, is part of the centring term but not of the fit test.
                lineHeight = (PrimaryTempHeight + SecondaryTempHeight > tLineHeight) ? 
                    lineHeight : lineHeight + (tLineHeight- (PrimaryTempHeight + SecondaryTempHeight + (TagsWontDraw ? (int)headersize.Height : 0))) / 2;
                if (WrapPrimaryText)
                {
                    foreach (string str in PrimaryTextLines)
                    {
                        e.Graphics.DrawString(str, item.PrimaryText.Font, brush, 4, lineHeight);
                        lineHeight += (int)PrimaryTextSize.Height + 2;
                    }
                }
                else
                {
                    e.Graphics.DrawString(item.PrimaryText.Text, item.PrimaryText.Font, brush, 4, lineHeight);
                    lineHeight += (int)PrimaryTextSize.Height + 2;
                }

                // Secondary lines use brush2, which is non-null here because SecondaryText exists.
                if (WrapSecondaryText)
                {
                    foreach (string str in SecondaryTextLines)
                    {
                        e.Graphics.DrawString(str, item.SecondaryText.Font, brush2, 4, lineHeight);
                        lineHeight += (int)SecondaryTextSize.Height + 2;
                    }
                }
                else
                {
                    e.Graphics.DrawString(item.SecondaryText.Text, item.SecondaryText.Font, brush2, 4, lineHeight);
                    lineHeight += (int)SecondaryTextSize.Height + 2;
                }
                // When the header/value pair is too wide to sit on the right, it is drawn as
                // "Header: value" below the secondary line.
                if (TagsWontDraw)
                {
                    e.Graphics.DrawString(item.AuxText.HeaderText + ":", item.AuxText.Font,
                                value, 4, lineHeight);
                    e.Graphics.DrawString(item.AuxText.Text, item.AuxText.Font, value, 4+headersize.Width+4, lineHeight);
                }
            }

            // The brushes are created per paint and are disposed once all text is drawn.
            if (brush != null)
            {
                brush.Dispose();
            }
            if (brush2 != null)
            {
                brush2.Dispose();
            }
            if (value != null)
            {
                value.Dispose();
            }

            // The separator is drawn at the row's bottom edge, across its width, with the
            // LineColor pen.
            if (showLines)
                e.Graphics.DrawLine(this.penLine, 0, e.Bounds.Bottom, e.Bounds.Width, e.Bounds.Bottom);

            // The base handler is called last, after this row has been fully painted.
            base.OnDrawItem(sender, e);
        }

        /// <summary>
        /// Copies the image into a new Bitmap and returns its top-left pixel.
        /// </summary>
        private Color BackgroundImageColor(Image image)
        {
            Bitmap tempBitmap = new Bitmap(image);
            return tempBitmap.GetPixel(0, 0);
        }
        /// <summary>
        /// Base row height from a measured "A" in the control font: twice that height when WrapText
        /// is set, otherwise at least the current ItemHeight.
        /// </summary>
        private int GetItemHeight()
        {
            using (var g = CreateGraphics())
            {
                if (wrapText)
                {
                    return 2 * (int)g.MeasureString("A", Font).Height;
                }
                return Math.Max((int)g.MeasureString("A", Font).Height, ItemHeight);
            }
        }

        /// <summary>
        /// Each bound row becomes a new item, using the DisplayMember property's value when one is
        /// set and the row's ToString otherwise. A null property value gives empty text.
        /// </summary>
        protected override object BuildItemForRow(object row)
        {
            string text = "";
            if (DisplayMember != null && DisplayMember != "")
            {
                text = Convert.ToString(m_properties[DisplayMember].GetValue(row));
            }
            else
            {
                text = row.ToString();
            }

            // Add also calls RefreshItems, so each bound row triggers a refresh. The same item is
            // returned to the caller.
            return this.itemList.Add(new ListItemAdv(text));
        }

        /// <summary>
        /// CollectionBase wrapper typed to ListItemAdv that tells the owning list when its contents
        /// change.
        /// </summary>
        public class ItemCollectionAdv : CollectionBase
        {
            private ListBoxAdv parent;
            
            internal ItemCollectionAdv(ListBoxAdv parent)
            {
                this.parent = parent;
            }
            /// <summary>
            /// The parent check allows a collection without an owner. The item passed in is
            /// returned so calls can be chained.
            /// </summary>
            public ListItemAdv Add(ListItemAdv value)
            {
                List.Add(value);
                if (parent != null)
                {
                    parent.RefreshItems();
                }
                return value;
            }
            /// <summary>
            /// Unlike Add, these mutators call the parent without a null check, so they need a
            /// collection created with an owner.
            /// </summary>
            public void Remove(ListItemAdv value)
            {
                List.Remove(value);
                parent.RefreshItems();
            }
            public void Insert(int index, ListItemAdv value)
            {
                List.Insert(index, value);
                parent.RefreshItems();
            }
            public bool Contains(ListItemAdv value)
            {
                return List.Contains(value);
            }
            public ListItemAdv this[int index]
            {
                get
                {
                    return (ListItemAdv)List[index];
                }
                // Replacing an item through the indexer stores it without calling RefreshItems.
                set
                {
                    List[index] = value;
                }
            }
            /// <summary>
            /// This hides CollectionBase.Clear rather than overriding it. A call made through a
            /// CollectionBase reference clears the items but skips RefreshItems.
            /// </summary>
            public new void Clear()
            {
                base.Clear();
                parent.RefreshItems();
            }
            public int IndexOf(ListItemAdv value)
            {
                return List.IndexOf(value);
            }
        }
    }

    /// <summary>
    /// A list entry that derives from Control, so it can call CreateGraphics to measure its own
    /// text. It holds the parts that ListBoxAdv paints and works out its own row height for a given
    /// width.
    /// </summary>
    public class ListItemAdv : Control
    {
        /// <summary>
        /// Floor for GetHeight; any smaller computed height is raised to 40.
        /// </summary>
        private int MinHeight = 40;
        private string text = "";
        /// <summary>
        /// -1 means no image is chosen.
        /// </summary>
        private int imageIndex = -1;
        private string secondText;
        private string tag;
        private string secondaryTag;
        private Font font;
        private Color foreColor;
        internal ImageList imageList;
        private ListBoxAdv parent;

        /// <summary>
        /// Public fields read directly by ListBoxAdv.OnDrawItem. SecondaryText, AuxText and Tags
        /// entries may be absent, but the drawing and measuring code reads PrimaryText.Text without
        /// a check.
        /// </summary>
        public ListItemAdvText PrimaryText = null;
        public ListItemAdvText SecondaryText = null;
        public List<ListItemAdvTag> Tags = new List<ListItemAdvTag>();
        public ListItemAdvAuxText AuxText = null;
        /// <summary>
        /// PrimaryText stays null here. It must be set before the item is measured, drawn or
        /// converted to a string.
        /// </summary>
        public ListItemAdv()
        {
            font = new Font("Tahoma", 9, FontStyle.Regular);
            foreColor = Color.Black;
        }
        public ListItemAdv(string text)
            : this()
        {
            // The primary text shares this item's default font instance, Tahoma 9, and is black.
            PrimaryText = new ListItemAdvText() { Text = text, Font = font, Color = foreColor };
        }
        public ListItemAdv(string text, int imageIndex)
            : this()
        {
            PrimaryText = new ListItemAdvText() { Text = text, Font = font, Color = foreColor };
            this.imageIndex = imageIndex;
        }
        /// <summary>
        /// Greedy word wrap on single spaces. A line is closed once its text plus a space plus the
        /// next word is wider than MaxWidth - 13; for example, with MaxWidth 142 the limit is 129.
        /// Repeated spaces produce empty words. Empty text gives one empty line.
        /// </summary>
        public string[] WrapText(string Text, Font Font, Graphics Graphics, int MaxWidth)
        {
            List<string> lines = new List<string>();
            List<string> currentLine = new List<string>();
            string[] words = Text.Split(' ');

            foreach (string item in words)
            {
                SizeF s1 = Graphics.MeasureString(string.Join(" ", currentLine.ToArray(), 0, currentLine.Count) + " ", Font);
                SizeF s2 = Graphics.MeasureString(item, Font);
                // A word wider than MaxWidth is never broken; it is placed on a line of its own.
                if (currentLine.Count > 0 && (s1.Width + s2.Width) > MaxWidth - 13)
                {
                    lines.Add(string.Join(" ", currentLine.ToArray(), 0, currentLine.Count));
                    currentLine = new List<string>();
                }
                currentLine.Add(item);
            }
            // Flushes the final line. Each word in the input ends up in exactly one returned line.
            if (currentLine.Count > 0)
            {
                lines.Add(string.Join(" ", currentLine.ToArray(), 0, currentLine.Count));
                currentLine = new List<string>();
            }
            return lines.ToArray();
        }

        /// <summary>
        /// Decides whether tags must go above the text rather than beside it. It measures the text,
        /// wrapping at Width - 8 when needed, then compares the total width of all tags, each
        /// counting text width + 4 + 8, with the free space left of the widest text line. Returns
        /// false when there are no tags.
        /// </summary>
        public bool TagsOnTop(int Width)
        {
            Graphics g = CreateGraphics();

            SizeF PrimaryTextSize = g.MeasureString(this.PrimaryText.Text, PrimaryText.Font);
            SizeF SecondaryTextSize = (SecondaryText == null) ? new SizeF(0, 0) : g.MeasureString(this.SecondaryText.Text, SecondaryText.Font);
            int PrimaryTextWidth = 0;
            int PrimaryTextHeight = 0;
            int SecondaryTextWidth = 0;
            int SecondaryTextHeight = 0;
            if (PrimaryTextSize.Width > (Width - 8))
            {
                string[] PrimaryTextLines = WrapText(PrimaryText.Text, PrimaryText.Font, g, Width - 8);
                PrimaryTextWidth = Width - 8;
                // Wrapped height is the line count times (line height + 2), minus the last 2. For
                // example, 3 lines of 14 give 46.
                PrimaryTextHeight = PrimaryTextLines.Length * ((int)PrimaryTextSize.Height + 2);
                PrimaryTextHeight -= 2;
            }
            else
            {
                PrimaryTextWidth = (int)PrimaryTextSize.Width;
                PrimaryTextHeight = (int)PrimaryTextSize.Height;
            }
            if (SecondaryTextSize.Width > 0 && SecondaryTextSize.Width > (Width - 8))
            {
                string[] SecondaryTextLines = WrapText(SecondaryText.Text, SecondaryText.Font, g, Width - 8);
                SecondaryTextWidth = Width - 8;
                SecondaryTextHeight = SecondaryTextLines.Length * ((int)SecondaryTextSize.Height + 2);
                SecondaryTextHeight -= 2;
            }
            else
            {
                SecondaryTextWidth = (int)SecondaryTextSize.Width;
                SecondaryTextHeight = (int)SecondaryTextSize.Height;
            }
            if (Tags.Count > 0)
            {
                int TagItemSpace = 8;
                int TagItemOffX = 0;
                int maxWidth = ((SecondaryTextWidth > PrimaryTextWidth) ? SecondaryTextWidth : PrimaryTextWidth);
                foreach (ListItemAdvTag tag in Tags)
                {
                    SizeF MeasuredSize = g.MeasureString(tag.Text, tag.Font);
                    TagItemOffX += (int)MeasuredSize.Width + 4 + TagItemSpace;
                }
                g.Dispose();
                // Example: Width 200 and text 120 wide leave 72. Two tags 30 and 20 wide count 42
                // + 32 = 74, which is greater than 72, so the tags go on top.
                if (TagItemOffX > (Width-8-maxWidth))
                    return true;
                else
                    return false;
            }
            else
            {
                g.Dispose();
                return false;
            }
        }
        /// <summary>
        /// Row height for a given width, built from the same measurements as TagsOnTop and
        /// OnDrawItem. It adds 4 pixels top and bottom, 2 between text parts, tag rows when the
        /// tags go on top, and a header line when the aux pair drops below the text. The result is
        /// never below MinHeight.
        /// </summary>
        public int GetHeight(int Width)
        {
            int height = 0;            
            Graphics g = CreateGraphics();
            
            SizeF PrimaryTextSize = g.MeasureString(this.PrimaryText.Text, PrimaryText.Font);
            SizeF SecondaryTextSize = (SecondaryText == null) ? new SizeF(0, 0) : g.MeasureString(this.SecondaryText.Text, SecondaryText.Font);
            int PrimaryTextWidth = 0;
            int PrimaryTextHeight = 0;
            int SecondaryTextWidth = 0;
            int SecondaryTextHeight = 0;
            if (PrimaryTextSize.Width > (Width - 8))
            {
                string[] PrimaryTextLines = WrapText(PrimaryText.Text, PrimaryText.Font, g, Width - 8);
                PrimaryTextWidth = Width - 8;
                PrimaryTextHeight = PrimaryTextLines.Length * ((int)PrimaryTextSize.Height + 2);
                PrimaryTextHeight -= 2;
            }
            else
            {
                PrimaryTextWidth = (int)PrimaryTextSize.Width;
                PrimaryTextHeight = (int)PrimaryTextSize.Height;
            }
            if (SecondaryTextSize.Width > 0 && SecondaryTextSize.Width > (Width - 8))
            {
                string[] SecondaryTextLines = WrapText(SecondaryText.Text, SecondaryText.Font, g, Width - 8);
                SecondaryTextWidth = Width - 8;
                SecondaryTextHeight = SecondaryTextLines.Length * ((int)SecondaryTextSize.Height + 2);
                SecondaryTextHeight -= 2;
            }
            else
            {
                SecondaryTextWidth = (int)SecondaryTextSize.Width;
                SecondaryTextHeight = (int)SecondaryTextSize.Height;
            }
            
            int maxWidth = ((SecondaryTextWidth > PrimaryTextWidth) ? SecondaryTextWidth : PrimaryTextWidth);
            if (Tags.Count > 0)
            {
                int TagItemSpace = 8;
                int TagItemOffX = 0;
                foreach (ListItemAdvTag tag in Tags)
                {
                    SizeF MeasuredSize = g.MeasureString(tag.Text, tag.Font);
                    TagItemOffX += (int)MeasuredSize.Width + 4 + TagItemSpace;
                }
                // This is the same test as TagsOnTop. Only when it is true are the tag rows packed
                // and added to the height; tags beside the text add nothing.
                if (TagItemOffX > (Width - 8 - maxWidth))
                {
                    int TagItemOffY = 0;
                    List<List<ListItemAdvTag>> TagsToDraw = new List<List<ListItemAdvTag>>();
                    List<ListItemAdvTag> TagDraw = new List<ListItemAdvTag>();
                    foreach (ListItemAdvTag tag in Tags)
                    {
                        SizeF MeasuredSize = g.MeasureString(tag.Text, tag.Font);
                        int tempOff = 0;
                        tempOff = (int)MeasuredSize.Width + 4 + TagItemSpace;
                        int TempSum = 0;
                        foreach (ListItemAdvTag t in TagDraw)
                        {
                            TempSum += (int)g.MeasureString(t.Text, t.Font).Width + 4 + TagItemSpace;
                        }
                        // Rows break with the same rule as in OnDrawItem. Each row adds its
                        // tallest tag + 4 here, plus 2.
                        if ((TempSum + tempOff) > Width)
                        {
                            TagsToDraw.Add(TagDraw);
                            int TempHeight = 0;
                            foreach (ListItemAdvTag t in TagDraw)
                            {
                                int tmpHeight = (int)g.MeasureString(t.Text, t.Font).Height + 4;
                                if (tmpHeight > TempHeight)
                                    TempHeight = tmpHeight;
                            }
                            TagItemOffY += TempHeight + 2;
                            TagDraw = new List<ListItemAdvTag>();
                        }
                        TagDraw.Add(tag);
                    }
                    if (TagDraw.Count > 0)
                    {
                        TagsToDraw.Add(TagDraw);
                        int TempHeight = 0;
                        foreach (ListItemAdvTag t in TagDraw)
                        {
                            int tmpHeight = (int)g.MeasureString(t.Text, t.Font).Height + 4;
                            if (tmpHeight > TempHeight)
                                TempHeight = tmpHeight;
                        }
                        TagItemOffY += TempHeight + 2;
                        TagDraw = new List<ListItemAdvTag>();
                    }
                    // Example: tags packed into two rows of height 18 give TagItemOffY 40. With
                    // 14-pixel primary text and no secondary, that makes 4 + 40 + 14 + 4 = 62.
                    if (SecondaryTextHeight > 0)
                    {
                        height = 4 + TagItemOffY + PrimaryTextHeight + 2 + SecondaryTextHeight + 4;
                    }
                    else
                    {
                        height = 4 + TagItemOffY + PrimaryTextHeight + 4;
                    }
                }
                else
                {
                    if (SecondaryTextHeight > 0)
                    {
                        height = 4 + PrimaryTextHeight + 2 + SecondaryTextHeight + 4;
                    }
                    else
                    {
                        height = 4 + PrimaryTextHeight + 4;
                    }
                }
            }
            else if (AuxText != null)
            {
                SizeF HeaderSize = g.MeasureString(AuxText.HeaderText, AuxText.Font);
                SizeF TextSize = g.MeasureString(AuxText.Text, AuxText.Font);
                int auxMaxSize = (int)((HeaderSize.Width < TextSize.Width) ? (TextSize.Width) : HeaderSize.Width);
                if (auxMaxSize > (Width - 8 - maxWidth))
                {
                    if (SecondaryTextHeight > 0)
                    {
                        height = 4 + PrimaryTextHeight + 2 + SecondaryTextHeight + 2 + (int)HeaderSize.Height + 4;
                    }
                    else
                    {
                        height = 4 + PrimaryTextHeight + 2 + (int)HeaderSize.Height + 4;
                    }
                }
                else
                {
                    if (SecondaryTextHeight > 0)
                    {
                        height = 4 + PrimaryTextHeight + 2 + SecondaryTextHeight + 4;
                    }
                    else
                    {
                        height = 4 + PrimaryTextHeight + 4;
                    }
                }
            }
            else
            {
                // Example: a single 14-pixel primary line gives 4 + 14 + 4 = 22, which is then
                // raised to MinHeight 40.
                if (SecondaryTextHeight > 0)
                {
                    height = 4 + PrimaryTextHeight + 2 + SecondaryTextHeight + 4;
                }
                else
                {
                    height = 4 + PrimaryTextHeight + 4;
                }
            }
            g.Dispose();
            if (height >= MinHeight)
            {
                return height;
            }
            else
            {
                return MinHeight;
            }
            
        }
        /// <summary>
        /// Used when the list shows this item as a string; it reads PrimaryText, so it needs
        /// PrimaryText set.
        /// </summary>
        public override string ToString()
        {
            return PrimaryText.Text;
        }
        /// <summary>
        /// This string property hides the inherited Control.Tag, so code holding the item as a
        /// Control reads a different value.
        /// </summary>
        public string Tag
        {
            get
            {
                return tag;
            }
            set
            {
                tag = value;
            }
        }
        public string SecondaryTag
        {
            get
            {
                return secondaryTag;
            }
            set
            {
                secondaryTag = value;
            }
        }
        /// <summary>
        /// Hides Control.Parent. The ImageIndex setter uses this owner to request a repaint.
        /// </summary>
        internal ListBoxAdv Parent
        {
            get
            {
                return parent;
            }
            set
            {
                parent = value;
            }
        }

        /// <summary>
        /// Read-only here; ListBoxAdv.ImageList writes the internal field on every item.
        /// </summary>
        public ImageList ImageList
        {
            get
            {
                return imageList;
            }
        }

        public int ImageIndex
        {
            get { return imageIndex; }
            // Repaints the whole owning list, when there is one, so the new image index shows.
            set
            {
                imageIndex = value;
                if (parent != null) // "redraw" icon
                {
                    parent.Invalidate();
                }
            }
        }
    }
    /// <summary>
    /// Text, font and colour for the primary or secondary line of an item.
    /// </summary>
    public class ListItemAdvText
    {
        private string text;
        private Font font;
        private Color color;
        public string Text
        {
            get
            {
                return text;
            }
            set
            {
                text = value;
            }
        }
        public Font Font
        {
            get
            {
                return font;
            }
            set
            {
                font= value;
            }
        }
        public Color Color
        {
            get
            {
                return color;
            }
            set
            {
                color = value;
            }
        }
    }

    /// <summary>
    /// One tag label. TagColor fills its rounded box, and its text colour is chosen from TagColor's
    /// brightness.
    /// </summary>
    public class ListItemAdvTag 
    {
        private string text;
        private Font font;
        private Color color;
        private Color tagColor;
        public string Text
        {
            get
            {
                return text;
            }
            set
            {
                text = value;
            }
        }
        public Font Font
        {
            get
            {
                return font;
            }
            set
            {
                font = value;
            }
        }
        public Color Color
        {
            get
            {
                return color;
            }
            set
            {
                color = value;
            }
        }
        public Color TagColor
        {
            get
            {
                return tagColor;
            }
            set
            {
                tagColor = value;
            }
        }
    }

    /// <summary>
    /// Header/value pair that an item shows at the right of its row, or below the text as "Header:
    /// value". Color sets the brush for both parts.
    /// </summary>
    public class ListItemAdvAuxText
    {
        private string headertext;
        private string text;
        private Font font;
        private Color color;
        public string HeaderText
        {
            get
            {
                return headertext;
            }
            set
            {
                headertext = value;
            }
        }
        public string Text
        {
            get
            {
                return text;
            }
            set
            {
                text = value;
            }
        }
        public Font Font
        {
            get
            {
                return font;
            }
            set
            {
                font = value;
            }
        }
        public Color Color
        {
            get
            {
                return color;
            }
            set
            {
                color = value;
            }
        }
    }
}
