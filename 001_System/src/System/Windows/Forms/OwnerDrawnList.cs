/*
 * Base for a list control that keeps its items in BaseItems and leaves row drawing to DrawItem
 * handlers, which get each row's rectangle and selected state. OnPaint draws the rows into an
 * offscreen bitmap, sized by OnResize and RefreshItems, and then copies it to the screen. A child
 * VScrollBar holds the first visible row in Value, the page size in LargeChange and the last index
 * in Maximum. Clicks and arrow keys move the selection, repainting only the two affected rows
 * unless the list scrolls. With a DataSource, items are built row by row from the BindingContext's
 * CurrencyManager, and the selection and Position follow each other.
 */
using System;
using System.ComponentModel;
using System.Drawing;

using System.Collections;
using System.Runtime.CompilerServices;
using System.Windows.Forms;

namespace System.Windows.Forms 
{
    #region "Owner Drawn List"

    public abstract class OwnerDrawnList : Control
    {
        #region "Base"

        #region Events
        private EventHandler DataSourceChangedEvent;

        public event EventHandler DataSourceChanged
        {
            // Synchronized locks the instance for each add and remove, so two subscriptions made
            // at once cannot overwrite each other's combined delegate.
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                DataSourceChangedEvent = (EventHandler)System.Delegate.Combine(DataSourceChangedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                DataSourceChangedEvent = (EventHandler)System.Delegate.Remove(DataSourceChangedEvent, value);
            }
        }

        private EventHandler DisplayMemberChangedEvent;

        public event EventHandler DisplayMemberChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                DisplayMemberChangedEvent = (EventHandler)System.Delegate.Combine(DisplayMemberChangedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                DisplayMemberChangedEvent = (EventHandler)System.Delegate.Remove(DisplayMemberChangedEvent, value);
            }
        }

        private DrawItemEventHandler DrawItemEvent;

        public event DrawItemEventHandler DrawItem
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                DrawItemEvent = (DrawItemEventHandler)System.Delegate.Combine(DrawItemEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                DrawItemEvent = (DrawItemEventHandler)System.Delegate.Remove(DrawItemEvent, value);
            }
        }

        private EventHandler SelectedIndexChangedEvent;

        public event EventHandler SelectedIndexChanged
        {
            [MethodImpl(MethodImplOptions.Synchronized)]
            add
            {
                SelectedIndexChangedEvent = (EventHandler)System.Delegate.Combine(SelectedIndexChangedEvent, value);
            }
            [MethodImpl(MethodImplOptions.Synchronized)]
            remove
            {
                SelectedIndexChangedEvent = (EventHandler)System.Delegate.Remove(SelectedIndexChangedEvent, value);
            }
        }
        #endregion

        #region "Values"
        /// <summary>
        /// Row height in pixels. Row positions, the mapping from click to row and the number of
        /// rows per page all multiply or divide by it, so it must not be zero.
        /// </summary>
        private int itemHeight = 12;

        /// <summary>
        /// -1 means no row is selected.
        /// </summary>
        private int selectedIndex = -1;

        private IList listItems;

        /// <summary>
        /// Replaced in the constructor by the scrollbar's own width.
        /// </summary>
        int SCROLL_WIDTH = 20;

        /// <summary>
        /// Offscreen image that OnPaint draws into through gxOff; it is recreated at the control's
        /// size on every layout.
        /// </summary>
        System.Drawing.Bitmap m_bmpOffscreen;

        /// <summary>
        /// First painted row. OnPaint copies it from the scrollbar, and PaintItem and OnMouseDown
        /// measure rows from it.
        /// </summary>
        private int topIndex = 0;

        /// <summary>
        /// Row width passed to DrawItem: the client width, minus the scrollbar while it is visible.
        /// </summary>
        int itemWidth ;

        private bool showScrollbar;
        private VScrollBar vScroll;

        public bool bDrawBorder = true;

        private System.Drawing.Image backgroundImage;

        /// <summary>
        /// Height that RefreshItems restores when the scrollbar option is off.
        /// </summary>
        private int origHeight;
        /// <summary>
        /// True only during RefreshItems' trim to whole rows.
        /// </summary>
        private bool bTrimming;
        /// <summary>
        /// Selection before the latest change; OnMouseUp compares it with selectedIndex.
        /// </summary>
        protected int prevSelection;

        private object m_dataSource;
        private string m_DataMember;

        private CurrencyManager m_currencyManager;
        private System.ComponentModel.IBindingList m_bindingList;
        internal System.ComponentModel.PropertyDescriptorCollection m_properties = null;
        /// <summary>
        /// Set while SetSelectedIndex applies a Position from the CurrencyManager, so that
        /// OnSelectedIndexChanged does not write that Position back.
        /// </summary>
        private bool m_changingIndex;

        /// <summary>
        /// When false, RefreshItems neither trims the height to whole rows nor restores origHeight.
        /// </summary>
        public bool bResize=true;

        public bool bDrawReverse;
        private System.Drawing.Point StartPoint;
        #endregion

        #region "Properties"
        public bool ShowScrollbar
        {
            get { return showScrollbar; }

            set
            {
                if ((showScrollbar != value))
                {
                    showScrollbar = value;
                    // Showing the bar here is only a first step: OnResize hides it again when
                    // every item fits.
                    vScroll.Visible = showScrollbar;
                    // A null argument lays the list out again without recording the current height
                    // as origHeight.
                    this.OnResize(null);

                }
            }
        }

        public int TopIndex
        {
            get
            {
                return topIndex;
            }
            set
            {
                // The value must lie within the scrollbar's range, because VScrollBar throws
                // otherwise; a changed value also causes a Refresh through vScroll_ValueChanged.
                topIndex = value;
                // OnPaint takes the top row from the scrollbar, so the scrollbar is moved with it.
                vScroll.Value = value;
                this.Invalidate();
            }
        }

        /// <summary>
        /// Item store for subclasses. It starts as an ArrayList, and data binding clears, fills and
        /// edits it in place.
        /// </summary>
        protected virtual IList BaseItems
        {
            get
            {
                return listItems;


            }
        }

        public virtual int ItemHeight
        {
            get
            {
                return itemHeight;

            }
            set
            {
                itemHeight = value;
            }
        }

        public int SelectedIndex
        {

            get
            {
                return selectedIndex;
            }
            set
            {
                // Repaints only the old and new rows, straight to the screen, then raises
                // SelectedIndexChanged, which also moves a bound CurrencyManager. It does not
                // scroll the new row into view.
                if (selectedIndex != value)
                {
                    prevSelection = selectedIndex;
                    selectedIndex = value;
                    using (Graphics g = CreateGraphics())
                    {
                        if (prevSelection != -1)
                        {
                            this.PaintItem(g, prevSelection);
                        }
                        this.PaintItem(g, selectedIndex);
                        this.DrawBorder(g);
                    }

                    this.OnSelectedIndexChanged(EventArgs.Empty);
                }

            }
        }

        public System.Drawing.Image BackgroundImage
        {
            get { return backgroundImage; }
            set
            {
                backgroundImage = value;
                this.Invalidate();
            }
        }

        /// <summary>
        /// Hides Control.Height, so only code holding an OwnerDrawnList reference goes through
        /// here. Recording origHeight makes this the height that RefreshItems restores.
        /// </summary>
        public new int Height
        {
            get { return base.Height; }
            set
            {
                base.Height = value;
                origHeight = value;
                this.Invalidate();
            }

        }

        #endregion

        #region "Constructors"
        public OwnerDrawnList()
            : base()
        {

            listItems = new System.Collections.ArrayList();
            vScroll = new VScrollBar();
            vScroll.Hide();
            vScroll.ValueChanged += new EventHandler(vScroll_ValueChanged);
            vScroll.Value = 0;
            this.Controls.Add(vScroll);

            // The scrollbar's default width is the space kept free for it at the right edge.
            SCROLL_WIDTH = vScroll.Width;
            itemWidth = this.Width;
            origHeight = this.Height;
            this.BackColor = Color.Red;
        }
        #endregion

        #region "Methods"

        /// <summary>
        /// Scrolls as little as needed. With Value 4 and five rows shown (4 to 8), index 10 sets
        /// Value to 6 so that rows 6 to 10 show, and index 2 sets Value to 2. Each change refreshes
        /// through vScroll_ValueChanged.
        /// </summary>
        public void EnsureVisible(int index)
        {
            if (index < vScroll.Value)
            {
                vScroll.Value = index;
            }
            else if (index >= vScroll.Value + this.DrawCount)
            {
                vScroll.Value = (index - this.DrawCount + 1);
            }
        }

        /// <summary>
        /// Same test as EnsureVisible, but it does not scroll; the arrow keys use it to choose how
        /// to repaint.
        /// </summary>
        private Boolean ScrollIsNeeded(int index)
        {
            Boolean scrollNeeded = false;
            if (index < vScroll.Value)
            {
                scrollNeeded = true;
            }
            else if (index >= vScroll.Value + this.DrawCount)
            {
                scrollNeeded = true;
            }
            return scrollNeeded;
        }

        protected virtual void OnSelectedIndexChanged(System.EventArgs e)
        {
            if (SelectedIndexChangedEvent != null)
            {
                SelectedIndexChangedEvent(this, e);
            }
            // Skipped while SetSelectedIndex is applying the manager's own Position, which stops
            // the update from echoing back to the manager.
            if ((m_changingIndex == false) && (this.SelectedIndex >= 0) && (m_currencyManager != null))
            {
                m_currencyManager.Position = this.SelectedIndex;
            }
        }

        protected virtual void OnDrawItem(object sender, DrawItemEventArgs e)
        {
            if ((DrawItemEvent != null))
            {
                DrawItemEvent(sender, e);
            }
        }



        public void RefreshItems()
        {
            // Suspended between BeginUpdate and EndUpdate; EndUpdate calls this method again.
            if (this.bStopDrawing == true)
                return;
            if ((this.Width == 0) || (this.Height == 0)) return;

            if (showScrollbar == false)
            {
                vScroll.Visible = false;
                // This goes through the hiding Height property, and a changed base.Height raises
                // OnResize, which reallocates the offscreen bitmap.
                if (this.bResize)
                    this.Height = origHeight;

                if (m_bmpOffscreen != null)
                    m_bmpOffscreen.Dispose();
                m_bmpOffscreen = new Bitmap(Width, Height);
                if (gxOff != null)
                    gxOff.Dispose();
                gxOff = Graphics.FromImage(m_bmpOffscreen);
                // Every row is on the one page, and Maximum is the last item index in this mode
                // too, for the Down key and EnsureVisible.
                vScroll.LargeChange = this.BaseItems.Count;
                vScroll.Maximum = this.BaseItems.Count - 1;
            }
            else
            {
                if (this.bResize)
                {
                    bTrimming = true;
                    // Uses base.Height so that origHeight keeps the untrimmed value, while the
                    // size change still reaches OnResize. With Height 100 and ItemHeight 12 the
                    // list becomes 96 high.
                    base.Height = (base.Height / itemHeight) * itemHeight;
                    bTrimming = false;
                }
                // Rows that fit on one page, for example 96 / 12 = 8. The scrollbar shows only
                // when there are more items than that; otherwise one page holds them all.
                int ItemCount = Height / ItemHeight;
                vScroll.Bounds = new Rectangle(this.Width - SCROLL_WIDTH, 0, SCROLL_WIDTH, this.Height);
                if (this.BaseItems.Count > ItemCount)
                {
                    vScroll.Visible = true;
                    vScroll.LargeChange = ItemCount;
                }
                else
                {
                    vScroll.Visible = false;
                    vScroll.LargeChange = this.BaseItems.Count;
                }
                // Maximum is the last item index, so 20 items give 19; DrawCount shortens the last
                // page from it.
                vScroll.Maximum = this.BaseItems.Count - 1;
            }

            this.Invalidate();
        }

        protected override void OnGotFocus(EventArgs e)
        {
            vScroll.Invalidate();
            base.OnGotFocus(e);
        }

        protected override void OnResize(System.EventArgs e)
        {
            base.OnResize(e);
            if ((this.Width == 0) || (this.Height == 0)) return;
            // A size set from outside (Height, Size or Bounds) is the one RefreshItems restores;
            // its own trim to whole rows is not.
            if (e != null && !bTrimming)
                origHeight = this.Height;
            // Every path reallocates the offscreen bitmap at the new size, because OnPaint copies
            // it over the whole control.
            if (showScrollbar == false)
            {
                vScroll.Visible = false;
                if (m_bmpOffscreen != null)
                    m_bmpOffscreen.Dispose();
                m_bmpOffscreen = new Bitmap(Width, Height);

                if (gxOff != null)
                    gxOff.Dispose();
                gxOff = Graphics.FromImage(m_bmpOffscreen);

            }
            else
            {
                // Same page layout as RefreshItems, but without trimming the height to whole rows.
                int ItemCount = Height / ItemHeight;
                vScroll.Bounds = new Rectangle(this.Width - SCROLL_WIDTH, 0, SCROLL_WIDTH, this.Height);
                if (this.BaseItems.Count > ItemCount)
                {
                    vScroll.Visible = true;
                    vScroll.LargeChange = ItemCount;

                    if (m_bmpOffscreen != null) m_bmpOffscreen.Dispose();
                    m_bmpOffscreen = new Bitmap(Width, Height);
                    if (gxOff != null)
                        gxOff.Dispose();
                    gxOff = Graphics.FromImage(m_bmpOffscreen);
                }
                else
                {
                    vScroll.Visible = false;
                    vScroll.LargeChange = this.BaseItems.Count;

                    if (m_bmpOffscreen != null) m_bmpOffscreen.Dispose();
                    m_bmpOffscreen = new Bitmap(Width, Height);
                    if (gxOff != null)
                        gxOff.Dispose();
                    gxOff = Graphics.FromImage(m_bmpOffscreen);
                }
                vScroll.Maximum = this.BaseItems.Count - 1;

            }
            this.Invalidate();
        }



        /// <summary>
        /// Left empty because OnPaint fills every pixel from the offscreen bitmap, so no separate
        /// erase is drawn first.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e)
        {
        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            base.OnMouseDown(e);
            if (this.BaseItems.Count == 0) return;
            prevSelection = selectedIndex;
            // The clicked row is the first painted index plus the row offset. With topIndex 4 and
            // ItemHeight 12, a click at Y=30 selects item 6. SelectedIndexChanged is raised later,
            // in OnMouseUp.
            selectedIndex = topIndex + (e.Y / this.ItemHeight);

            using (Graphics g = this.CreateGraphics())
            {
                if (prevSelection != -1)
                {
                    this.PaintItem(g, prevSelection);
                }
                // The rightmost 34 pixels count as the info area. This call runs before the new
                // row is repainted.
                this.OnItemClicked(selectedIndex, e.X>=Width-34);
                this.PaintItem(g, selectedIndex);
                this.DrawBorder(g);
            }

            // Taking focus lets the arrow keys act on the list after a click.
            if (!Focused)
                this.Focus();
        }

        /// <summary>
        /// Called on every mouse press over a non-empty list, with the computed row, which can lie
        /// past the last item, and whether the press fell in the rightmost 34 pixels.
        /// </summary>
        protected abstract void OnItemClicked(int ItemIndex, bool IsInfo);
        protected override void OnMouseUp(MouseEventArgs e)
        {
            base.OnMouseUp(e);
            // Only a press that changed the selection raises SelectedIndexChanged.
            if (prevSelection != selectedIndex)
            {
                this.OnSelectedIndexChanged(EventArgs.Empty);
            }

        }

        /// <summary>
        /// Up and Down reach OnKeyDown (and a form's key preview) instead of moving the focus.
        /// </summary>
        protected override bool IsInputKey(Keys keyData)
        {
            return keyData == Keys.Up || keyData == Keys.Down || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e)
        {
            switch (e.KeyCode)
            {
                case Keys.Down:
                    {
                        // Maximum is the last item index, so Down stops at the last row. With no
                        // selection (-1), it selects row 0.
                        if (this.SelectedIndex < vScroll.Maximum)
                        {
                            // When the next row is off screen, the field is set directly and the
                            // list scrolled. The Refresh raised by the scroll then repaints every
                            // row at its new position, instead of the property repainting two rows
                            // at the old scroll position.
                            if (ScrollIsNeeded(selectedIndex + 1))
                            {
                                selectedIndex += 1;
                                this.EnsureVisible(selectedIndex);
                                this.OnSelectedIndexChanged(EventArgs.Empty);
                            }
                            else
                            {
                                this.SelectedIndex = this.SelectedIndex + 1;
                            }
                        }
                        break;
                    }
                case Keys.Up:
                    {
                        if (this.SelectedIndex > vScroll.Minimum)
                        {
                            if (ScrollIsNeeded(selectedIndex - 1))
                            {
                                selectedIndex -= 1;
                                this.EnsureVisible(selectedIndex);
                                this.OnSelectedIndexChanged(EventArgs.Empty);
                            }
                            else
                            {
                                this.SelectedIndex = this.SelectedIndex - 1;
                            }
                        }
                        break;
                    }
                case Keys.PageUp:
                    {
                        break;
                    }
                case Keys.PageDown:
                    {
                        break;
                    }
                case Keys.End:
                    {
                        break;
                    }
                case Keys.Home:
                    {
                        break;
                    }
                case Keys.Left:
                    {
                        break;
                    }
            }
            base.OnKeyDown(e);
        }
        private bool bStopDrawing;
        private Graphics gxOff;
        protected override void OnPaint(PaintEventArgs e)
        {
            // Skipped between BeginUpdate and EndUpdate, which leaves the screen as it was.
            if (bStopDrawing == true)
                return;
            //Draw backcolor
            SolidBrush sb = new SolidBrush(BackColor);
            gxOff.FillRectangle(sb, 0, 0, Width, Height);

            sb.Dispose();

            //Draw background image (for texture)
            if ((backgroundImage != null))
            {
                // The image is drawn at its own size, one pixel in from the left, beneath the
                // rows.
                gxOff.DrawImage(backgroundImage, 1, 0);
            }


            int ItemCount = 0;

            // Without the scrollbar option every item is drawn from row 0, and rows below the
            // control's height fall outside the bitmap.
            if (showScrollbar == true)
            {
                if (vScroll.Value == -1)
                {
                    topIndex = 0;
                }
                else
                {
                    topIndex = vScroll.Value;
                }
            }
            else
            {
                topIndex = 0;
            }

            if (showScrollbar == true)
            {
                ItemCount = this.DrawCount;
            }
            else
            {
                ItemCount = this.BaseItems.Count;
            }
            if (vScroll.Visible == true)
            {
                // Rows stop short of a visible scrollbar, so handlers do not draw beneath it.
                itemWidth = (Width - vScroll.Width);
            }
            else
            {
                itemWidth = Width;
            }
            for (int i = topIndex; i < ItemCount + topIndex; i++)
            {
                // Rows go to the offscreen Graphics, so DrawItem handlers draw into the bitmap
                // rather than onto the screen.
                this.PaintItem(gxOff, i);
            }

            if (bDrawBorder)
                this.DrawBorder(gxOff);


            e.Graphics.DrawImage(m_bmpOffscreen, 0, 0);
            vScroll.Value = vScroll.Value;

        }

        private void vScroll_ValueChanged(System.Object sender, System.EventArgs e)
        {
            // Refresh repaints at once, so the rows follow the scrollbar as it is dragged.
            this.Refresh();
        }


        protected override void OnParentChanged(EventArgs e)
        {

        }

        /// <summary>
        /// Works like the SelectedIndex setter, but raises no event and repaints even when the
        /// index is unchanged; callers raise the event themselves.
        /// </summary>
        private void ChangeSelection(int index)
        {
            if (this.BaseItems.Count == 0) return;
            prevSelection = selectedIndex;
            selectedIndex = index;

            using (Graphics g = CreateGraphics())
            {
                if (prevSelection != -1)
                {
                    this.PaintItem(g, prevSelection);
                }
                this.PaintItem(g, selectedIndex);
                this.DrawBorder(g);
            }
        }

        private void DrawBorder(Graphics gr)
        {
            if (bDrawBorder)
            {
                // DrawRectangle covers one pixel more than the rectangle's width and height, hence
                // the reduction: a 100 x 50 client gets its border on pixels 0 to 99 and 0 to 49.
                Rectangle rect = this.ClientRectangle;
                rect.Height = rect.Height - 1;
                rect.Width = rect.Width - 1;
                using (Pen pen = new Pen(Color.Black))
                    gr.DrawRectangle(pen, rect);
            }
        }

        private void PaintItem(Graphics graphics, int Index)
        {
            // Indexes past the last item are ignored, which covers clicks below the last row.
            if ((this.BaseItems.Count - 1) < Index) return;
            Rectangle rect = default(Rectangle);
            // Rows sit at multiples of itemHeight below the top row: with topIndex 4 and
            // itemHeight 12, item 6 spans y = 24 to 35.
            rect = new Rectangle(0, (Index - topIndex) * itemHeight, itemWidth, itemHeight);

            DrawItemState state = default(DrawItemState);
            if (Index == selectedIndex)
            {
                state = DrawItemState.Selected;
            }
            else
            {
                state = DrawItemState.None;
            }
            DrawItemEventArgs dr = new DrawItemEventArgs(graphics,this.Font, rect, Index, state);
            // Nothing is drawn here; the row appears only through OnDrawItem overrides or DrawItem
            // handlers.
            this.OnDrawItem(this, dr);
        }

        /// <summary>
        /// Number of rows to paint from the current scroll position: a full page, or what remains
        /// on the last page. With 20 items (Maximum 19) and LargeChange 8, Value 10 gives 8 rows
        /// and Value 15 gives 19 - 15 + 1 = 5.
        /// </summary>
        internal int DrawCount
        {
            get
            {
                if ((vScroll.Value + vScroll.LargeChange) > vScroll.Maximum)
                {
                    return ((vScroll.Maximum - vScroll.Value) + 1);
                }
                else
                {
                    return vScroll.LargeChange;
                }
            }
        }

        #region "Update Control"

        public void BeginUpdate()
        {
            // This is a flag rather than a counter, so one EndUpdate resumes drawing however many
            // BeginUpdate calls came before it.
            bStopDrawing = true;
        }

        public void EndUpdate()
        {
            bStopDrawing = false;
            // Lays the list out again for the items that changed while drawing was stopped.
            RefreshItems();
        }

        #endregion

        #region "DataSource"

        public object DataSource
        {
            get
            {
                return m_dataSource;
            }
            set
            {
                if ((m_dataSource != value))
                {
                    // Only lists and list sources are accepted; anything else throws before any
                    // state changes.
                    if ((value != null) && (!(value is IList)) && (!(value is System.ComponentModel.IListSource)))
                    {
                        throw (new ArgumentException("Data source must be IList or IListSource"));
                    }

                    m_dataSource = value;
                    if ((m_dataSource == null))
                    {
                        // Removes the handlers that SetDataBinding added. Delegates for the same
                        // method and instance compare equal, so these new delegates remove them.
                        if (m_currencyManager != null)
                        {
                            m_currencyManager.PositionChanged -= new System.EventHandler(currencyManager_PositionChanged);
                            m_currencyManager.ItemChanged -= new ItemChangedEventHandler(currencyManager_ItemChanged);
                        }
                        if (m_bindingList != null)
                        {
                            m_bindingList.ListChanged -= new System.ComponentModel.ListChangedEventHandler(bindingList_ListChanged);
                            m_bindingList = null;
                        }
                        m_currencyManager = null;
                        m_DataMember = "";
                        // The items built from the old source are cleared as well.
                        this.BaseItems.Clear();
                        RefreshItems();
                        OnDataSourceChanged(EventArgs.Empty);
                        return;
                    }

                    // A new manager makes SetDataBinding reload the items.
                    this.SetDataBinding(false);
                    OnDataSourceChanged(EventArgs.Empty);
                }
            }
        }

        public string DisplayMember
        {
            get
            {
                return m_DataMember;
            }
            set
            {
                if ((m_DataMember != value))
                {
                    m_DataMember = value;
                    // Passing true forces a reload even when the manager is unchanged, so the
                    // items are rebuilt for the new member; with no source bound, nothing is
                    // loaded.
                    SetDataBinding(true);
                    this.OnDisplayMemberChanged(EventArgs.Empty);
                }
            }
        }

        protected virtual void OnDataSourceChanged(System.EventArgs e)
        {
            if (DataSourceChangedEvent != null)
            {
                DataSourceChangedEvent(this, e);
            }
        }

        protected virtual void OnDisplayMemberChanged(System.EventArgs e)
        {
            if (DisplayMemberChangedEvent != null)
            {
                DisplayMemberChangedEvent(this, e);
            }
        }

        protected override void OnBindingContextChanged(EventArgs e)
        {
            base.OnBindingContextChanged(e);
            // The manager comes from the BindingContext, so a new context means binding again.
            this.SetDataBinding(false);
        }

        private void SetDataBinding(bool reload)
        {
            // Without a BindingContext nothing can be bound yet; OnBindingContextChanged calls
            // this method again once one is set.
            if ((this.BindingContext != null))
            {
                CurrencyManager newManager = null;
                System.ComponentModel.IBindingList newList = null;
                if ((this.DataSource != null))
                {
                    // The BindingContext hands out one manager per data source, and the cast
                    // requires that manager to be a CurrencyManager.
                    newManager = (CurrencyManager)this.BindingContext[this.DataSource];
                    if ((newManager != null))
                    {
                        // This is null when the list is not an IBindingList, and then no
                        // ListChanged handler is attached.
                        newList = newManager.List as System.ComponentModel.IBindingList;
                    }
                }

                bool bCurrencyManagerChanged = false;

                // Handlers move from the old manager to the new one, so only one manager drives
                // the list.
                if ((newManager != m_currencyManager))
                {
                    if (m_currencyManager != null)
                    {
                        m_currencyManager.PositionChanged -= new EventHandler(currencyManager_PositionChanged);
                        m_currencyManager.ItemChanged -= new ItemChangedEventHandler(currencyManager_ItemChanged);
                    }
                    m_currencyManager = newManager;
                    if (newManager != null)
                    {
                        bCurrencyManagerChanged = true;
                        newManager.PositionChanged += new EventHandler(currencyManager_PositionChanged);
                        m_currencyManager.ItemChanged += new ItemChangedEventHandler(currencyManager_ItemChanged);
                    }
                }

                if ((newList != m_bindingList))
                {
                    if ((m_bindingList != null))
                    {
                        m_bindingList.ListChanged -= new System.ComponentModel.ListChangedEventHandler(bindingList_ListChanged);
                    }
                    m_bindingList = newList;
                    if ((newList != null))
                    {
                        bCurrencyManagerChanged = true;
                        newList.ListChanged += new System.ComponentModel.ListChangedEventHandler(bindingList_ListChanged);
                    }
                }

                // Items are rebuilt when a new manager or binding list was hooked, or when a
                // reload was requested and a manager exists.
                if ((bCurrencyManagerChanged || (reload == true && m_currencyManager != null)))
                {
                    //bound!
                    m_properties = m_currencyManager.GetItemProperties();
                    this.LoadItemsFromSource();
                }
            }
        }

        private void LoadItemsFromSource()
        {
            // Painting and layout wait until every row is built, and EndUpdate in the finally
            // block resumes them even if a build throws.
            this.BeginUpdate();

            try
            {
                //Clear all items
                this.BaseItems.Clear();
                IList rows = m_currencyManager.List;
                int cnt = 0;
                int i = 0;
                cnt = rows.Count;
                for (i = 0; i < cnt; i++)
                {
                    BuildItemForRow(rows[i]);
                }
            }
            finally
            {
                this.EndUpdate();
            }

            // Selected once EndUpdate has laid the scrollbar out for the new rows, within which
            // EnsureVisible scrolls. A Position of -1 means there is no current row, and the
            // selection is left alone.
            int p = m_currencyManager.Position;
            if (p != -1)
            {
                this.SetSelectedIndex(p);
            }
        }

        /// <summary>
        /// LoadItemsFromSource discards the return value, so an item reaches the list only if this
        /// method adds it to BaseItems; the ItemChanged and ItemAdded cases expect it to be
        /// appended at the end.
        /// </summary>
        protected abstract object BuildItemForRow(object row);
        private void currencyManager_MetaDataChanged(object sender, System.EventArgs e)
        {
            LoadItemsFromSource();
        }
        private void currencyManager_PositionChanged(object sender, System.EventArgs e)
        {
            // The selection follows the manager's Position.
            SetSelectedIndex(m_currencyManager.Position);
        }
        private void bindingList_ListChanged(object sender, System.ComponentModel.ListChangedEventArgs e)
        {
            switch (e.ListChangedType)
            {
                case System.ComponentModel.ListChangedType.Reset:
                    // A reset rebuilds every item.
                    this.LoadItemsFromSource();
                    break;
                case System.ComponentModel.ListChangedType.ItemChanged:
                    // The row is rebuilt. If the build appended the item, that copy is removed
                    // before the built item replaces the old one at the same index: with five
                    // items, an appending build makes six, the sixth is removed, and item NewIndex
                    // is replaced.
                    object item = m_currencyManager.List[e.NewIndex];
                    BeginUpdate();
                    int countBefore = this.BaseItems.Count;
                    object built = BuildItemForRow(item);
                    if (this.BaseItems.Count > countBefore)
                        this.BaseItems.RemoveAt(this.BaseItems.Count - 1);
                    this.BaseItems[e.NewIndex] = built;
                    this.EndUpdate();
                    break;
                case System.ComponentModel.ListChangedType.ItemAdded:
                    //New row
                    object newItem = m_currencyManager.List[e.NewIndex];
                    // A DataRowView still marked IsNew is not built here, nor a row that the
                    // reload on the manager's ItemChanged, which comes first, has built already.
                    System.Data.DataRowView drv = newItem as System.Data.DataRowView;
                    if ((drv == null || !drv.IsNew) && this.BaseItems.Count < m_currencyManager.List.Count)
                    {
                        BeginUpdate();
                        // BuildItemForRow appends the item, which is moved to the row's index.
                        object added = BuildItemForRow(newItem);
                        this.BaseItems.Remove(added);
                        this.BaseItems.Insert(e.NewIndex, added);
                        this.EndUpdate();
                    }
                    break;
                case System.ComponentModel.ListChangedType.ItemDeleted:
                    // Guarded because the item list can be shorter than the source, and because
                    // the reload on the manager's ItemChanged, which comes first, may have dropped
                    // the row already.
                    if (e.NewIndex < this.BaseItems.Count && this.BaseItems.Count > m_currencyManager.List.Count)
                    {
                        BeginUpdate();
                        this.BaseItems.RemoveAt(e.NewIndex);
                        EndUpdate();
                    }
                    break;
                case System.ComponentModel.ListChangedType.ItemMoved:
                    // The existing item is moved, not rebuilt.
                    BeginUpdate();
                    object selitem = this.BaseItems[e.OldIndex];
                    this.BaseItems.RemoveAt(e.OldIndex);
                    this.BaseItems.Insert(e.NewIndex, selitem);
                    EndUpdate();
                    break;
                case System.ComponentModel.ListChangedType.PropertyDescriptorAdded:
                case System.ComponentModel.ListChangedType.PropertyDescriptorDeleted:
                case System.ComponentModel.ListChangedType.PropertyDescriptorChanged:
                    // Changes to the item properties rebuild every item.
                    this.LoadItemsFromSource();
                    break;
            }
        }

        private void SetSelectedIndex(int index)
        {
            // Ignored when re-entered. While the flag is set, OnSelectedIndexChanged does not
            // write Position back to the manager.
            if ((m_changingIndex == false))
            {
                m_changingIndex = true;
                // Indexes past the last item are ignored, while -1 passes this test.
                if ((this.BaseItems.Count > index))
                {
                    this.ChangeSelection(index);
                    // Position -1 (no current row) clears the selection without scrolling.
                    if (index != -1)
                        EnsureVisible(index);
                    this.OnSelectedIndexChanged(EventArgs.Empty);
                }
                m_changingIndex = false;
            }
        }

        private void currencyManager_ItemChanged(object sender, ItemChangedEventArgs e)
        {
            // An Index of -1 is handled as a change to the whole list. The manager's List may now
            // be a different object, so ListChanged is hooked on it before all items are rebuilt.
            if ((e.Index == -1))
            {
                if (m_bindingList == null || !(m_bindingList.Equals(m_currencyManager.List)))
                {
                    if (m_bindingList != null)
                        m_bindingList.ListChanged -= new System.ComponentModel.ListChangedEventHandler(bindingList_ListChanged);
                    m_bindingList = m_currencyManager.List as System.ComponentModel.IBindingList;
                    if ((m_bindingList != null))
                    {
                        m_bindingList.ListChanged += new System.ComponentModel.ListChangedEventHandler(bindingList_ListChanged);
                    }
                }
                LoadItemsFromSource();
            }
        }

        #endregion

        #endregion

        #endregion
    }

    #endregion

}
