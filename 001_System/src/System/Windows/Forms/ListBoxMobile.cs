/*
 * Owner-drawn list that keeps its rows as ListItemMobile objects and paints each row from bitmaps
 * the item has already rendered. Items enter through ItemCollectionMobile, whose Add and Insert
 * copy the list's MultiSelect, size and parent reference onto the item before asking the base list
 * to refresh. On each draw the item's width is matched to the row bounds and its cache rebuilt if
 * needed, then either the Normal or the Selected bitmap is drawn. Clicks go to the item first and
 * are then raised again as list-level events, with the item as sender.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Drawing;
using System.Drawing.Imaging;

namespace System.Windows.Forms
{
    public class ListBoxMobile : OwnerDrawnList
    {

        private const int DRAW_OFFSET = 4;
        private bool wrapText;
        private ItemCollectionMobile itemList;
        private System.Drawing.Color colorEvenItem;
        private System.Drawing.Brush evenItemBrush;
        private System.Drawing.Color lineColor;
        private System.Drawing.Pen penLine;
        private bool showLines;
        /// <summary>
        /// Both flags default to true, so a new list shows check boxes and toggles items
        /// independently until either flag is changed.
        /// </summary>
        private bool _MultiSelect = true;
        private bool _HasCheck = true;
        /// <summary>
        /// Default ImageAttributes passed to every DrawImage in OnDrawItem; no colour adjustments
        /// are set on it here.
        /// </summary>
        private System.Drawing.Imaging.ImageAttributes imageAttr = new System.Drawing.Imaging.ImageAttributes();

        public ItemCollectionMobile Items
        {
            get { return itemList; }
        }

        /// <summary>
        /// Creates the collection on first access, so the base class can reach the items even if it
        /// asks before the constructor body has created them.
        /// </summary>
        protected override System.Collections.IList BaseItems
        {

            get
            {
                if ((this.itemList == null))
                {
                    this.itemList = new ItemCollectionMobile(this);
                }
                return this.itemList;
            }
        }

        public System.Drawing.Color EvenItemColor
        {
            get { return this.colorEvenItem; }
            set
            {
                // The brush is replaced only on a real change, and the old one is disposed first
                // so repeated sets do not leak GDI handles.
                if ((this.colorEvenItem != value))
                {
                    this.colorEvenItem = value;
                    if ((this.evenItemBrush != null))
                    {
                        this.evenItemBrush.Dispose();
                    }
                    this.evenItemBrush = new System.Drawing.SolidBrush(value);
                    this.Invalidate();
                }
            }
        }

        public System.Drawing.Color LineColor
        {
            get { return this.lineColor; }
            set
            {
                if ((this.lineColor != value))
                {
                    this.lineColor = value;
                    if ((this.penLine != null))
                    {
                        this.penLine.Dispose();
                    }
                    this.penLine = new System.Drawing.Pen(value);
                    this.Invalidate();
                }
            }
        }

        public bool ShowLines
        {
            get { return this.showLines; }
            set { this.showLines = value; }
        }

        public bool WrapText
        {
            get { return this.wrapText; }
            set { this.wrapText = value; }
        }

        public bool MultiSelect
        {
            get { return this._MultiSelect; }
            set
            {
                // On a change every item is rendered again at once: clearing Valid makes
                // CheckCache redraw, and Multi switches the glyph between check box and radio
                // button.
                if (this._MultiSelect != value)
                {
                    this._MultiSelect = value;
                    foreach (ListItemMobile _tempItem in this.Items)
                    {
                        _tempItem.Valid = false;
                        _tempItem.Multi = value;
                        _tempItem.CheckCache();
                    }
                    this.Invalidate();
                }
            }
        }

        public bool HasCheck
        {
            get { return this._HasCheck; }
            set
            {
                // The list's own flag is updated before the loop because CheckCache reads HasCheck
                // from the parent list, not from the item.
                if (this._HasCheck != value)
                {
                    this._HasCheck = value;
                    foreach (ListItemMobile _tempItem in this.Items)
                    {
                        _tempItem.Valid = false;
                        _tempItem.HasCheck = value;
                        _tempItem.CheckCache();
                    }
                    this.Invalidate();
                }
            }
        }

        public ListBoxMobile()
        {
            this.ShowScrollbar = true;

            base.ForeColor = System.Drawing.SystemColors.ControlText;
            // Colours are set through the properties so that the brush and pen get created,
            // because the backing fields start as Color.Empty, which differs from these system
            // colours.
            this.EvenItemColor = System.Drawing.SystemColors.Control;
            this.LineColor = System.Drawing.SystemColors.ControlText;
            base.BackColor = System.Drawing.SystemColors.Window;
            this.showLines = true;

            this.Width = 100;
            this.Height = 100;

            using (Graphics _graphic = this.CreateGraphics())
            {
                // The row height is at least one line of the current font. For example, a 13 px
                // tall "A" with ItemHeight 16 keeps 16, and with ItemHeight 10 it raises the
                // height to 13.
                this.ItemHeight = Math.Max((int)_graphic.MeasureString("A", this.Font).Height, this.ItemHeight);
            }

            // Created here unless the BaseItems getter has already done so.
            if ((this.itemList == null))
            {
                this.itemList = new ItemCollectionMobile(this);
            }
        }

        /// <summary>
        /// Adds through the collection, which attaches the item to this list and sizes it, then
        /// repaints; returns the same item.
        /// </summary>
        internal ListItemMobile AddItem(ListItemMobile item)
        {
            item.Multi = this.MultiSelect;
            this.itemList.Add(item);
            this.Invalidate();
            return item;
        }

        public override int ItemHeight
        {
            get { return base.ItemHeight; }
            set { base.ItemHeight = value; }
        }

        protected override void OnItemClicked(int ItemIndex, bool IsInfo)
        {
            // Indices outside the item range are ignored. The item is told first, so for a plain
            // click its Checked state has already flipped when OnListItemClicked handlers run; for
            // the info area, the item's own OnItemClicked event fires before the list's
            // OnItemInfoClicked.
            if ((ItemIndex > -1 && ItemIndex < itemList.Count))
            {
                itemList[ItemIndex].OnClicked(IsInfo);

                if (IsInfo && onInfoClicked != null) onInfoClicked.Invoke(itemList[ItemIndex], EventArgs.Empty);
                else if (!IsInfo && OnItemClickedEvent != null) OnItemClickedEvent.Invoke(itemList[ItemIndex], EventArgs.Empty);
            }
        }

        /// <summary>
        /// Backing delegate for OnItemInfoClicked, raised with the clicked item as sender.
        /// </summary>
        private EventHandler onInfoClicked;
        public event EventHandler OnItemInfoClicked
        {
            add { onInfoClicked += value; }
            remove { onInfoClicked -= value; }
        }

        private EventHandler OnItemClickedEvent;
        public event EventHandler OnListItemClicked
        {
            add { OnItemClickedEvent += value; }
            remove { OnItemClickedEvent -= value; }
        }

        protected override void OnDrawItem(object sender, DrawItemEventArgs e)
        {
            ListItemMobile _currentItem;

            // Out-of-range indices return without drawing anything, and base.OnDrawItem is not
            // called for them.
            if ((e.Index > -1 && e.Index < itemList.Count))
                _currentItem = itemList[e.Index];
            else
                return;

            // Assigning Width clears the item's Valid flag, so a resized row makes CheckCache
            // render new bitmaps at the new width.
            if ((_currentItem.Width != e.Bounds.Width))
                _currentItem.Width = e.Bounds.Width;

            _currentItem.CheckCache();

            Rectangle _rect = e.Bounds;

            // Single-select mode highlights by SelectedIndex, while multi-select mode shows each
            // item's own Checked state. Selected is cloned from the same base bitmap as Normal, so
            // Normal's size serves as the source rectangle for either one.
            if (!MultiSelect && SelectedIndex == e.Index)
                e.Graphics.DrawImage(_currentItem.Cache.Selected, _rect, 0, 0, _currentItem.Cache.Normal.Width, _currentItem.Cache.Normal.Height, System.Drawing.GraphicsUnit.Pixel, imageAttr);
            else if (!MultiSelect && SelectedIndex != e.Index)
                e.Graphics.DrawImage(_currentItem.Cache.Normal, _rect, 0, 0, _currentItem.Cache.Normal.Width, _currentItem.Cache.Normal.Height, System.Drawing.GraphicsUnit.Pixel, imageAttr);
            else if (MultiSelect)
                e.Graphics.DrawImage(_currentItem.Checked ? _currentItem.Cache.Selected : _currentItem.Cache.Normal, _rect, 0, 0, _currentItem.Cache.Normal.Width, _currentItem.Cache.Normal.Height, System.Drawing.GraphicsUnit.Pixel, imageAttr);


            base.OnDrawItem(sender, e);
        }

        /// <summary>
        /// Returns the colour of the top-left pixel of a Bitmap copy of the image.
        /// </summary>
        private System.Drawing.Color BackgroundImageColor(System.Drawing.Image image)
        {
            System.Drawing.Bitmap bitmap = new System.Drawing.Bitmap(image);

            return bitmap.GetPixel(0, 0);
        }

        /// <summary>
        /// Returns the larger of one text line's height and ItemHeight, doubled when wrapText is
        /// set. With a 13 px line and ItemHeight 16 that gives 16, or 32 with wrapping.
        /// </summary>
        private int GetItemHeight()
        {
            int default_height;

            using (var graphics = CreateGraphics())
            {
                if (wrapText == true)
                    default_height = (int)(2 * Math.Max((int)graphics.MeasureString("A", Font).Height, ItemHeight));
                else
                    default_height = Math.Max((int)(graphics.MeasureString("A", Font).Height), ItemHeight);
            }

            return default_height;
        }

        protected override object BuildItemForRow(object row)
        {
            string _displayValue = "";

            // With a DisplayMember set, the named property is read from the row through
            // m_properties and converted with Convert.ToString; otherwise the row's own ToString
            // is used.
            if ((DisplayMember != null) && (DisplayMember != ""))
                _displayValue = Convert.ToString(this.m_properties[DisplayMember].GetValue(row));
            else
                _displayValue = row.ToString();

            // The created item is returned as the item for this row.
            return this.itemList.Add(_displayValue);
        }

        /// <summary>
        /// Typed list of ListItemMobile whose changing members keep each item attached to the
        /// owning list and call RefreshItems afterwards.
        /// </summary>
        public class ItemCollectionMobile : System.Collections.CollectionBase
        {
            private ListBoxMobile parent;

            internal ItemCollectionMobile(ListBoxMobile parent)
            {
                this.parent = parent;
            }

            /// <summary>
            /// Puts the list's current MultiSelect, size and parent onto the item before storing
            /// it. The item's Width comes from the whole control width, and OnDrawItem later
            /// changes it to the row bounds.
            /// </summary>
            public ListItemMobile Add(ListItemMobile value)
            {
                value.Multi = this.parent.MultiSelect;
                value.Parent = this.parent;
                value.Height = this.parent.ItemHeight;
                value.Width = this.parent.Width;
                this.List.Add(value);

                if ((this.parent != null))
                {
                    this.parent.RefreshItems();
                }
                return value;
            }

            /// <summary>
            /// Builds a new item from the text with the same settings as Add(ListItemMobile) and
            /// returns that item.
            /// </summary>
            public ListItemMobile Add(string value)
            {
                ListItemMobile _newItem = new ListItemMobile();
                _newItem.Multi = this.parent.MultiSelect;
                _newItem.Text = value;
                _newItem.Parent = this.parent;
                _newItem.Height = this.parent.ItemHeight;
                _newItem.Width = this.parent.Width;

                if (!(this.List.Contains(_newItem)))
                {
                    this.List.Add(_newItem);
                }
                this.parent.RefreshItems();
                return _newItem;
            }

            public void Remove(ListItemMobile value)
            {
                this.List.Remove(value);
                this.parent.RefreshItems();
            }

            /// <summary>
            /// Same attaching steps as Add, but at the given position; List.Insert throws for an
            /// index below zero or greater than Count.
            /// </summary>
            public void Insert(int index, ListItemMobile value)
            {
                value.Parent = this.parent;
                value.Multi = this.parent.MultiSelect;
                value.Height = this.parent.ItemHeight;
                value.Width = this.parent.Width;
                this.List.Insert(index, value);
                this.parent.RefreshItems();
            }

            public bool Contains(ListItemMobile value)
            {
                return this.List.Contains(value);
            }

            public ListItemMobile this[int index]
            {
                get
                {
                    return (ListItemMobile)this.List[index];
                }

                // Replaces the slot with the item as it is: unlike Add and Insert, it does not set
                // Parent, Multi or size, and it does not call RefreshItems.
                set
                {
                    this.List[index] = value;
                }
            }

            /// <summary>
            /// Hides CollectionBase.Clear so that clearing also refreshes the owning list.
            /// </summary>
            public new void Clear()
            {
                base.Clear();
                this.parent.RefreshItems();
            }

            /// <summary>
            /// Linear search that returns the first item whose Text matches exactly, or null when
            /// none does.
            /// </summary>
            public ListItemMobile this[string text]
            {
                get
                {
                    foreach (ListItemMobile _item in this.List)
                    {
                        if ((_item.Text == text))
                        {
                            return _item;
                        }
                    }
                    return null;
                }
            }

            public int IndexOf(ListItemMobile value)
            {
                return this.List.IndexOf(value);
            }
        }

    }

}
