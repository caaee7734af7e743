/*
 * Draws a row or column of clickable segments from prerendered bitmaps and turns mouse presses
 * into per-item events. Add and Clear fill a list of GraphicsCache entries. UpdateCache renders
 * three bitmaps (focused, idle, disabled) for each entry from shared edge and fill images, sized
 * from the control's width and height. OnPaint only copies those bitmaps to the screen; whenever
 * Valid is false it rebuilds them first and waits for the repaint that UpdateCache requests.
 * OnMouseDown marks the pressed segment focused, and OnMouseUp turns a press and release on the
 * same segment into selection changes and click events, while resizing, toggling Disabled or
 * changing Orientation all lead back to UpdateCache.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace CustomControls
{
public class SegmentedButton : Control
{

    #region Members

    /// <summary>
    /// The image pieces are static, so every instance shares one copy of each. Dispose releases
    /// only the per-instance bitmaps and leaves these alone.
    /// </summary>
    private static System.Drawing.Bitmap LeftIdle = Properties.Resources.Seg_Left_Idle;
    private static System.Drawing.Bitmap LeftFocused = Properties.Resources.Seg_Left_Focused;
    private static System.Drawing.Bitmap LeftDisabled = Properties.Resources.Seg_Left_Disabled;

    private static System.Drawing.Bitmap RightIdle = Properties.Resources.Seg_Right_Idle;
    private static System.Drawing.Bitmap RightFocused = Properties.Resources.Seg_Right_Focused;
    private static System.Drawing.Bitmap RightDisabled = Properties.Resources.Seg_Right_Disabled;

    private static System.Drawing.Bitmap FillIdle = Properties.Resources.Seg_Fill_Idle;
    private static System.Drawing.Bitmap FillFocused = Properties.Resources.Seg_Fill_Focused;
    private static System.Drawing.Bitmap FillDisabled = Properties.Resources.Seg_Fill_Disabled;

    /// <summary>
    /// These are the inner edges of a focused segment that has a neighbour. They close the
    /// highlighted area on that side, although idle and disabled segments have no edge there.
    /// </summary>
    private static System.Drawing.Bitmap FocusedCapLeft = Properties.Resources.Seg_Left_Cap_Focused;
    private static System.Drawing.Bitmap FocusedCapRight = Properties.Resources.Seg_Right_Cap_Focused;

    /// <summary>
    /// The vertical pieces come in left, center and right slices for the top, middle and bottom
    /// rows. The disabled slices reuse the idle images, so a disabled row differs from an idle one
    /// only by its text color.
    /// </summary>
    private static System.Drawing.Bitmap TopIdleLeft = Properties.Resources.TopIdleLeft;
    private static System.Drawing.Bitmap TopFillLeft = Properties.Resources.TopFillLeft;
    private static System.Drawing.Bitmap TopDisabledLeft = Properties.Resources.TopIdleLeft;

    private static System.Drawing.Bitmap TopIdleCenter = Properties.Resources.TopIdleCenter;
    private static System.Drawing.Bitmap TopFillCenter = Properties.Resources.TopFillCenter;
    private static System.Drawing.Bitmap TopDisabledCenter = Properties.Resources.TopIdleCenter;

    private static System.Drawing.Bitmap TopIdleRight = Properties.Resources.TopIdleRight;
    private static System.Drawing.Bitmap TopFillRight = Properties.Resources.TopFillRight;
    private static System.Drawing.Bitmap TopDisabledRight = Properties.Resources.TopIdleRight;

    private static System.Drawing.Bitmap CenterIdleLeft = Properties.Resources.CenterIdleLeft;
    private static System.Drawing.Bitmap CenterFillLeft = Properties.Resources.CenterFillLeft;
    private static System.Drawing.Bitmap CenterDisabledLeft = Properties.Resources.CenterIdleLeft;

    private static System.Drawing.Bitmap CenterIdleCenter = Properties.Resources.CenterIdleCenter;
    private static System.Drawing.Bitmap CenterFillCenter = Properties.Resources.CenterFillCenter;
    private static System.Drawing.Bitmap CenterDisabledCenter = Properties.Resources.CenterIdleCenter;

    private static System.Drawing.Bitmap CenterIdleRight = Properties.Resources.CenterIdleRight;
    private static System.Drawing.Bitmap CenterFillRight = Properties.Resources.CenterFillRight;
    private static System.Drawing.Bitmap CenterDisabledRight = Properties.Resources.CenterIdleRight;

    private static System.Drawing.Bitmap BottomIdleLeft = Properties.Resources.BottomIdleLeft;
    private static System.Drawing.Bitmap BottomFillLeft = Properties.Resources.BottomFillLeft;
    private static System.Drawing.Bitmap BottomDisabledLeft = Properties.Resources.BottomIdleLeft;

    private static System.Drawing.Bitmap BottomIdleCenter = Properties.Resources.BottomIdleCenter;
    private static System.Drawing.Bitmap BottomFillCenter = Properties.Resources.BottomFillCenter;
    private static System.Drawing.Bitmap BottomDisabledCenter = Properties.Resources.BottomIdleCenter;

    private static System.Drawing.Bitmap BottomIdleRight = Properties.Resources.BottomIdleRight;
    private static System.Drawing.Bitmap BottomFillRight = Properties.Resources.BottomFillRight;
    private static System.Drawing.Bitmap BottomDisabledRight = Properties.Resources.BottomIdleRight;

    /// <summary>
    /// Text color used in the disabled bitmaps.
    /// </summary>
    private static Color DisabledColor = Color.FromArgb(184, 184, 184);

    private static Bitmap Cache = null;
    /// <summary>
    /// Color of the one-pixel separators that OnPaint draws between horizontal segments.
    /// </summary>
    private static Color LineColor = Color.FromArgb(229, 229, 229);
    /// <summary>
    /// This hides Control.Font, so every instance measures and draws text with this fixed bold
    /// font, whatever Font is set on the control.
    /// </summary>
    private static new Font Font = new Font("Microsoft Sans Serif", 10.0f, FontStyle.Bold);

    /// <summary>
    /// Pairs one item with the three bitmaps UpdateCache renders for it. OnPaint picks one of them
    /// per segment by state, and the bitmaps are held here until they are replaced or disposed.
    /// </summary>
    private class GraphicsCache
    {

        #region Members

        private SegmentedButtonItem _Item;
        private System.Drawing.Bitmap _Focused;
        private System.Drawing.Bitmap _Idle;
        private System.Drawing.Bitmap _Disabled;

        #endregion

        #region Properties

        public SegmentedButtonItem Item
        {
            get
            {
                return _Item;
            }
	        set
            {
                _Item = value;
	        }
        }

        public System.Drawing.Bitmap Focused
        {
            get
            {
                return _Focused;
            }
	        set
            {
                _Focused = value;
	        }
        }

        public System.Drawing.Bitmap Idle
        {
            get
            {
                return _Idle;
            }
	        set
            {
                _Idle = value;
	        }
        }

        public System.Drawing.Bitmap Disabled
        {
            get
            {
                return _Disabled;
            }
	        set
            {
                _Disabled = value;
	        }
        }

        #endregion

    }

    /// <summary>
    /// When false, clicks still raise mouse and click events but no Selected or Unselected events,
    /// and a pressed segment loses its focus again on release.
    /// </summary>
    private bool _Selectable = false;
    private bool _Disabled = false;

    private SegmentedOrientation _Orientation = SegmentedOrientation.Horizontal;

    /// <summary>
    /// -1 means nothing is selected. Values outside the item range are stored but touch no item.
    /// </summary>
    private int _SelectedIndex = -1;

    /// <summary>
    /// Index that was selected before the last change. OnMouseUp uses it to drop focus from the old
    /// selection.
    /// </summary>
    private int _PrevSelectedIndex = -1;

    /// <summary>
    /// Segment under the last accepted press. OnMouseUp compares against it, so only a press and a
    /// release on the same segment count as a click.
    /// </summary>
    private int _MouseDownIndex = -1;

    /// <summary>
    /// False means the cached bitmaps may not match the current size or state, and OnPaint rebuilds
    /// them before drawing.
    /// </summary>
    internal bool Valid = false;

    private System.ComponentModel.IContainer components;

    /// <summary>
    /// Order in this list is the visual order, left to right or top to bottom, and is the index
    /// SelectedIndex uses.
    /// </summary>
    private List<GraphicsCache> _Items = new List<GraphicsCache>();

    #endregion

    #region Construction

    /// <summary>
    /// Only creates the component container; nothing is rendered until items are added or the first
    /// paint runs.
    /// </summary>
    public SegmentedButton()
    {

        InitializeComponent();

    }

    #endregion

    #region Events

    /// <summary>
    /// When the cache is stale, this pass only rebuilds it and draws none of the segments.
    /// UpdateCache calls Invalidate, so the segments appear on the following paint.
    /// </summary>
    protected override void OnPaint(PaintEventArgs pe)
    {

        if (!Valid)
        {
            UpdateCache();
            base.OnPaint(pe);
            return;
        }

        if (Orientation == SegmentedOrientation.Horizontal)
        {

            // Segments are laid side by side from x = 0, each as wide as its bitmap (Width /
            // count). For example, 300 px and 3 items place them at 0, 100 and 200.
            int left = 0;
            // Carries the previous segment's Focused flag into the separator test below.
            bool prevItemFocused = false;
            foreach (GraphicsCache item in _Items)
            {

                // Disabled takes priority over focus and selection, checked first for the whole
                // control and then for the item.
                if (Disabled || item.Item.Disabled)
                {
                    pe.Graphics.DrawImage(item.Disabled, left, 0);
                }
                else if (item.Item.Focused || (Selectable && _Items.IndexOf(item) == SelectedIndex))
                {
                    // Focused covers both a segment that is being pressed and, when Selectable,
                    // the selected one.
                    pe.Graphics.DrawImage(item.Focused, left, 0);
                }
                else
                {
                    pe.Graphics.DrawImage(item.Idle, left, 0);
                }

                // A separator goes on the left edge of every segment but the first, unless this
                // segment or the one before it is focused, so the highlighted shape keeps its own
                // edges.
                if (_Items.IndexOf(item) != 0 && item.Item.Focused == false && prevItemFocused == false)
                {
                    using (Pen pen = new Pen(LineColor, 1.0f)) pe.Graphics.DrawLine(pen, left, 0, left, this.Height);
                }

                // Only the item's Focused flag is carried, not selection. A selected item is also
                // marked Focused by the SelectedIndex setter.
                prevItemFocused = item.Item.Focused;
                // All horizontal bitmaps share a width, so Idle stands for any of the three.
                left += item.Idle.Width;

            }

        }
        else
        {

            // This is the same row-height sum that GetSelectedIndex computes, so painting and hit
            // testing agree on where rows start.
            int totalHeight = 0;
            foreach (GraphicsCache item in _Items)
            {
                totalHeight += item.Idle.Height;
            }

            // The stack is centred vertically. For example, Height 200 and rows totalling 150 give
            // top = 25, leaving 25 px above and below.
            int top = (this.Height - totalHeight) / 2;
            // The bands above and below the stack are painted flat gray because no bitmap covers
            // them.
            using (SolidBrush back = new SolidBrush(Color.FromArgb(237, 237, 237))) pe.Graphics.FillRectangle(back, 0, 0, this.Width, top);

            foreach (GraphicsCache item in _Items)
            {

                if (Disabled || item.Item.Disabled)
                {
                    pe.Graphics.DrawImage(item.Disabled, 0, top);
                }
                else if (item.Item.Focused || (Selectable && _Items.IndexOf(item) == SelectedIndex))
                {
                    pe.Graphics.DrawImage(item.Focused, 0, top);
                }
                else
                {
                    pe.Graphics.DrawImage(item.Idle, 0, top);
                }

                top += item.Idle.Height;

            }

            // Fills from the end of the last row down to the bottom edge.
            using (SolidBrush back = new SolidBrush(Color.FromArgb(237, 237, 237))) pe.Graphics.FillRectangle(back, 0, top, this.Width, this.Height - top);

        }

        base.OnPaint(pe);

    }

    #endregion

    #region Methods

    /// <summary>
    /// Sets the item's owner, then re-renders every segment, because each horizontal segment's
    /// width is Width divided by the new count.
    /// </summary>
    public void Add(SegmentedButtonItem Item)
    {
        Item.Parent = this;
        _Items.Add(new GraphicsCache { Item = Item });
        UpdateCache();
    }

    /// <summary>
    /// Resets all indices so that none points into the now empty list. UpdateCache with no items
    /// only marks the cache valid and repaints.
    /// </summary>
    public void Clear()
    {
        _Items.Clear();
        _SelectedIndex = -1;
        _PrevSelectedIndex = -1;
        _MouseDownIndex = -1;
        UpdateCache();
    }

    #endregion

    #region Properties

    /// <summary>
    /// This hides Control.Height. Horizontal controls always report 25 and ignore assignments, so
    /// UpdateCache and OnPaint render a 25 px strip whatever the real height is. Vertical controls
    /// pass through to the base height.
    /// </summary>
    public new Int32 Height
    {
        get
        {
            return Orientation == SegmentedOrientation.Horizontal ? 25 : base.Height;
        }
	    set
        {
            if (Orientation == SegmentedOrientation.Horizontal) return;

            // Setting the base height also raises OnResize, which marks the cache stale; the
            // UpdateCache call that follows rebuilds it at once.
            base.Height = value;
            UpdateCache();
	    }
    }

    /// <summary>
    /// Changing the flag marks the cache and every item stale. While it is set, OnPaint draws each
    /// segment's disabled bitmap.
    /// </summary>
    public bool Disabled
    {
        get
        {
            return _Disabled;
        }
	    set
        {

            if (_Disabled != value)
            {

                _Disabled = value;
                Valid = false;

                foreach (GraphicsCache item in _Items)
                {
                    item.Item.Validated = false;
                }

                Invalidate();

            }

	    }
    }

    /// <summary>
    /// Only stores the flag and does not repaint. The change affects the next paint and the next
    /// click.
    /// </summary>
    public bool Selectable
    {
        get
        {
            return _Selectable;
        }
	    set
        {

            if (_Selectable != value)
            {
                _Selectable = value;
            }

	    }
    }

    /// <summary>
    /// A new index unfocuses the previous item (only when Selectable) and focuses the new one, even
    /// when not Selectable. It then repaints and raises Unselected on the old item and Selected on
    /// the new one, both only when Selectable. For example, with three selectable items, going from
    /// 0 to 2 clears Focused on item 0, sets it on item 2, then fires Unselected(0) and
    /// Selected(2).
    /// </summary>
    public int SelectedIndex
    {
        get
        {
            return _SelectedIndex;
        }
	    set
        {

            if (_SelectedIndex != value)
            {

                // The old value is kept in a field because OnMouseUp reads it after this setter
                // returns.
                _PrevSelectedIndex = _SelectedIndex;
                _SelectedIndex = value;

                // Every item access below is range checked, so -1 or an index past the list
                // changes only the stored value.
                if (_PrevSelectedIndex >= 0 && _PrevSelectedIndex < _Items.Count)
                {
                    _Items[_PrevSelectedIndex].Item.Validated = false;
                }

                if (_SelectedIndex >= 0 && _SelectedIndex < _Items.Count)
                {
                    _Items[_SelectedIndex].Item.Validated = false;
                }

                if (_PrevSelectedIndex >= 0 && _PrevSelectedIndex < _Items.Count &&  _Items[_PrevSelectedIndex].Item.Focused && Selectable)
                {
                    _Items[_PrevSelectedIndex].Item.Focused = false;
                }

                if (value >= 0 && _Items.Count > value && !_Items[_SelectedIndex].Item.Focused)
                {
                    _Items[_SelectedIndex].Item.Focused = true;
                }

                // Focus flags are already updated here, so event handlers observe the new focus
                // state. The repaint itself happens later.
                Invalidate();

                if (_PrevSelectedIndex >= 0 && _PrevSelectedIndex < _Items.Count && Selectable)
                {
                    _Items[_PrevSelectedIndex].Item.TriggerUnselected(this, EventArgs.Empty);
                }

                if (value >= 0 && _Items.Count > value && Selectable)
                {
                    _Items[_SelectedIndex].Item.TriggerSelected(this, EventArgs.Empty);
                }

            }

	    }
    }

    /// <summary>
    /// Switching orientation changes how Height reads and how the bitmaps are sized, so all
    /// segments are re-rendered.
    /// </summary>
    public SegmentedOrientation Orientation
    {
        get
        {
            return _Orientation;
        }
	    set
        {

            if (_Orientation != value)
            {
                _Orientation = value;
                UpdateCache();
            }

	    }
    }

    #endregion

    #region Methods

    /// <summary>
    /// Maps a Y coordinate to a row in the vertical layout, using the same centring as OnPaint.
    /// With top = 25 and rows 50 px tall, Y = 75 still gives row 0 because the test uses &gt;=, and
    /// Y = 76 gives row 1. Y above the stack or past its end gives -1.
    /// </summary>
    private int GetSelectedIndex(int Y)
    {

        int totalHeight = 0;
        foreach (GraphicsCache item in _Items)
        {
            totalHeight += item.Idle.Height;
        }

        int top = (this.Height - totalHeight) / 2;
        if (Y < top) return -1;

        foreach (GraphicsCache item in _Items)
        {

            // The boundary pixel belongs to the upper row.
            if (top + item.Idle.Height >= Y)
            {
                return _Items.IndexOf(item);
            }

            top += item.Idle.Height;

        }

        return -1;

    }

    /// <summary>
    /// Marks the pressed segment focused so that it paints in its focused look while held, and
    /// records it for OnMouseUp. Presses outside any segment or on a disabled item only reach the
    /// base handler.
    /// </summary>
    protected override void OnMouseDown(MouseEventArgs e)
    {

        // Horizontal hit testing divides X by the slot width. Width 300 and 3 items give 100 px
        // slots, so X = 250 maps to 2. Leftover pixels at the right edge give an index equal to
        // the count, which the next line turns into -1.
        int index = _Items.Count == 0 ? -1 : Orientation == SegmentedOrientation.Horizontal ? e.X / (this.Width / _Items.Count) : GetSelectedIndex(e.Y);
        if (index >= _Items.Count) index = -1;

        if (index != -1 && !_Items[index].Item.Disabled)
        {

            // Invalidate only queues a repaint, so the pressed look is drawn after the item's
            // MouseDown handlers return.
            _Items[index].Item.Validated = false;
            _Items[index].Item.Focused = true;
            _MouseDownIndex = index;

            Invalidate();

            _Items[index].Item.TriggerMouseDown(this, e);

        }

        base.OnMouseDown(e);

    }

    /// <summary>
    /// A release counts as a click only on the same enabled segment that was pressed. Releasing
    /// anywhere else drops focus from the pressed segment and raises no item events.
    /// </summary>
    protected override void OnMouseUp(MouseEventArgs e)
    {

        // Same hit test as OnMouseDown, but negative results are also folded into -1.
        int index = _Items.Count == 0 ? -1 : Orientation == SegmentedOrientation.Horizontal ? e.X / (this.Width / _Items.Count) : GetSelectedIndex(e.Y);
        if (index >= _Items.Count || index < 0) index = -1;

        if (index != -1 && !_Items[index].Item.Disabled)
        {

            if (index == _MouseDownIndex)
            {

                if (Selectable)
                {
                    // When Selectable, this runs the SelectedIndex setter first, so Selected and
                    // Unselected fire before MouseUp and Click.
                    SelectedIndex = index;
                }

                _MouseDownIndex = index;

                _Items[index].Item.Validated = false;

                // MouseUp is raised before Click, both with the original mouse arguments.
                _Items[index].Item.TriggerMouseUp(this, e);
                _Items[index].Item.TriggerClick(this, e);

                // Selectable segments stay focused to show the selection, and only the previous
                // selection is unfocused. Otherwise the clicked segment drops its pressed look.
                if (Selectable)
                {

                    if (_PrevSelectedIndex >= 0)
                    {
                        _Items[_PrevSelectedIndex].Item.Focused = false;
                    }

                }
                else
                {
                    _Items[index].Item.Focused = false;
                }

            }
            else if (_MouseDownIndex >= 0)
            {
                _Items[_MouseDownIndex].Item.Focused = false;
            }

            Invalidate();

        }
        else if (_MouseDownIndex >= 0)
        {
            _Items[_MouseDownIndex].Item.Focused = false;
            Invalidate();
        }

        base.OnMouseUp(e);

    }

    /// <summary>
    /// Only marks the cache stale; the next OnPaint does the rebuild at the new size.
    /// </summary>
    protected override void OnResize(EventArgs e)
    {
        base.OnResize(e);
        Valid = false;
        Invalidate();
    }

    /// <summary>
    /// Re-renders the three bitmaps of every item for the current orientation and size, then
    /// replaces and disposes the old ones, marks the cache valid and requests a repaint. With no
    /// items the loops do nothing, so the divisions by the item count are never evaluated.
    /// </summary>
    internal void UpdateCache()
    {

        int items = _Items.Count;

        if (Orientation == SegmentedOrientation.Horizontal)
        {

            foreach (GraphicsCache item in _Items)
            {

                // Each horizontal segment gets an equal slot of Width / count (integer division)
                // wide and Height tall, which is 25 here.
                System.Drawing.Bitmap disabled = new System.Drawing.Bitmap(this.Width / _Items.Count, this.Height);
                System.Drawing.Graphics disabledG = System.Drawing.Graphics.FromImage(disabled);

                System.Drawing.Bitmap focused = new System.Drawing.Bitmap(this.Width / _Items.Count, this.Height);
                System.Drawing.Graphics focusedG = System.Drawing.Graphics.FromImage(focused);

                System.Drawing.Bitmap idle = new System.Drawing.Bitmap(this.Width / _Items.Count, this.Height);
                System.Drawing.Graphics idleG = System.Drawing.Graphics.FromImage(idle);

                int index = _Items.IndexOf(item);
                // The end pieces depend on position. The first of several segments gets the
                // rounded left end, a single item gets both ends, the last gets the right end, and
                // middle segments get none. Focused bitmaps add the FocusedCap pieces on the sides
                // that would otherwise be open.
                if (index == 0 && items > 1)
                {

                    focusedG.DrawImage(LeftFocused, 0, 0);
                    focusedG.DrawImage(FocusedCapRight, focused.Width - FocusedCapRight.Width, 0);
                    // The fill image is stretched into the space left between the end pieces. For
                    // example, a 100 px slot with 6 px end pieces gets a fill 88 px wide starting
                    // at x = 6.
                    focusedG.DrawImage(FillFocused, new System.Drawing.Rectangle(LeftFocused.Width, 0, focused.Width - LeftFocused.Width - FocusedCapRight.Width, focused.Height), new System.Drawing.Rectangle(0, 0, FillFocused.Width, FillFocused.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(LeftIdle, 0, 0);
                    idleG.DrawImage(FillIdle, new System.Drawing.Rectangle(LeftIdle.Width, 0, idle.Width - LeftIdle.Width, idle.Height), new System.Drawing.Rectangle(0, 0, FillIdle.Width, FillIdle.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(LeftDisabled, 0, 0);
                    disabledG.DrawImage(FillDisabled, new System.Drawing.Rectangle(LeftDisabled.Width, 0, disabled.Width - LeftDisabled.Width, disabled.Height), new System.Drawing.Rectangle(0, 0, FillDisabled.Width, FillDisabled.Height), System.Drawing.GraphicsUnit.Pixel);

                }
                else if (index == 0 && items == 1)
                {

                    focusedG.DrawImage(LeftFocused, 0, 0);
                    focusedG.DrawImage(RightFocused, focused.Width - RightFocused.Width, 0);
                    focusedG.DrawImage(FillFocused, new System.Drawing.Rectangle(LeftFocused.Width, 0, focused.Width - LeftFocused.Width - RightFocused.Width, focused.Height), new System.Drawing.Rectangle(0, 0, FillFocused.Width, FillFocused.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(LeftIdle, 0, 0);
                    idleG.DrawImage(RightIdle, idle.Width - RightIdle.Width, 0);
                    idleG.DrawImage(FillIdle, new System.Drawing.Rectangle(LeftIdle.Width, 0, idle.Width - LeftIdle.Width - RightIdle.Width, idle.Height), new System.Drawing.Rectangle(0, 0, FillIdle.Width, FillIdle.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(LeftDisabled, 0, 0);
                    disabledG.DrawImage(RightDisabled, disabled.Width - RightDisabled.Width, 0);
                    disabledG.DrawImage(FillDisabled, new System.Drawing.Rectangle(LeftDisabled.Width, 0, disabled.Width - LeftDisabled.Width - RightDisabled.Width, disabled.Height), new System.Drawing.Rectangle(0, 0, FillDisabled.Width, FillDisabled.Height), System.Drawing.GraphicsUnit.Pixel);

                }
                else if (index > 0 && index == items - 1)
                {

                    focusedG.DrawImage(RightFocused, focused.Width - RightFocused.Width, 0);
                    focusedG.DrawImage(FocusedCapLeft, 0, 0);
                    focusedG.DrawImage(FillFocused, new System.Drawing.Rectangle(FocusedCapLeft.Width, 0, focused.Width - FocusedCapLeft.Width - RightFocused.Width, focused.Height), new System.Drawing.Rectangle(0, 0, FillFocused.Width, FillFocused.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(RightIdle, idle.Width - RightIdle.Width, 0);
                    idleG.DrawImage(FillIdle, new System.Drawing.Rectangle(0, 0, idle.Width - RightIdle.Width, idle.Height), new System.Drawing.Rectangle(0, 0, FillIdle.Width, FillIdle.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(RightDisabled, disabled.Width - RightDisabled.Width, 0);
                    disabledG.DrawImage(FillDisabled, new System.Drawing.Rectangle(0, 0, disabled.Width - RightDisabled.Width, disabled.Height), new System.Drawing.Rectangle(0, 0, FillDisabled.Width, FillDisabled.Height), System.Drawing.GraphicsUnit.Pixel);

                }
                else
                {

                    focusedG.DrawImage(FocusedCapLeft, 0, 0);
                    focusedG.DrawImage(FocusedCapRight, focused.Width - FocusedCapRight.Width, 0);
                    focusedG.DrawImage(FillFocused, new System.Drawing.Rectangle(FocusedCapLeft.Width, 0, focused.Width - FocusedCapLeft.Width - FocusedCapRight.Width, focused.Height), new System.Drawing.Rectangle(0, 0, FillFocused.Width, FillFocused.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(FillIdle, new System.Drawing.Rectangle(0, 0, idle.Width, idle.Height), new System.Drawing.Rectangle(0, 0, FillIdle.Width, FillIdle.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(FillDisabled, new System.Drawing.Rectangle(0, 0, disabled.Width, disabled.Height), new System.Drawing.Rectangle(0, 0, FillDisabled.Width, FillDisabled.Height), System.Drawing.GraphicsUnit.Pixel);

                }

                // Text is measured once and centred in all three bitmaps; a 100 px slot with 40 px
                // of text puts it at x = 30.
                System.Drawing.SizeF s = focusedG.MeasureString(item.Item.Text, Font);

                // White text on focused, black on idle and DisabledColor on disabled.
                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(System.Drawing.Color.White)) focusedG.DrawString(item.Item.Text, Font, brush, (focused.Width - s.Width) / 2, (focused.Height - s.Height) / 2);
                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black)) idleG.DrawString(item.Item.Text, Font, brush, (idle.Width - s.Width) / 2, (idle.Height - s.Height) / 2);
                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(DisabledColor)) disabledG.DrawString(item.Item.Text, Font, brush, (disabled.Width - s.Width) / 2, (disabled.Height - s.Height) / 2);

                // The Graphics objects are released before the bitmaps they drew on are stored.
                disabledG.Dispose();
                focusedG.Dispose();
                idleG.Dispose();

                // The old bitmaps are disposed only after the new ones are complete and just
                // before the swap, so the entry never keeps a disposed bitmap.
                if (item.Disabled != null) item.Disabled.Dispose();
                if (item.Focused != null) item.Focused.Dispose();
                if (item.Idle != null) item.Idle.Dispose();

                item.Disabled = disabled;
                item.Focused = focused;
                item.Idle = idle;
            }

        }
        else
        {

            foreach (GraphicsCache item in _Items)
            {

                System.Drawing.Bitmap disabled = null;
                System.Drawing.Graphics disabledG = null;

                System.Drawing.Bitmap focused = null;
                System.Drawing.Graphics focusedG = null;

                System.Drawing.Bitmap idle = null;
                System.Drawing.Graphics idleG = null;

                int index = _Items.IndexOf(item);
                // In vertical mode the first row, alone or not, uses the top pieces, the last of
                // several rows uses the bottom pieces, and all others use the center pieces. Each
                // row's bitmap is the full control width and as tall as that row's center fill
                // image.
                if (index == 0 && items > 1 || index == 0 && items == 1)
                {

                    focused = new System.Drawing.Bitmap(this.Width, TopFillCenter.Height);
                    focusedG = System.Drawing.Graphics.FromImage(focused);

                    idle = new System.Drawing.Bitmap(this.Width, TopFillCenter.Height);
                    idleG = System.Drawing.Graphics.FromImage(idle);

                    disabled = new System.Drawing.Bitmap(this.Width, TopFillCenter.Height);
                    disabledG = System.Drawing.Graphics.FromImage(disabled);

                    focusedG.DrawImage(TopFillLeft, 0, 0);
                    focusedG.DrawImage(TopFillRight, focused.Width - TopFillRight.Width, 0);
                    // The top and middle fills are drawn one pixel taller than the bitmap, while
                    // the bottom fill uses the exact height.
                    focusedG.DrawImage(TopFillCenter, new System.Drawing.Rectangle(TopFillLeft.Width, 0, focused.Width - TopFillLeft.Width - TopFillRight.Width, focused.Height + 1), new System.Drawing.Rectangle(0, 0, TopFillCenter.Width, TopFillCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(TopIdleLeft, 0, 0);
                    idleG.DrawImage(TopIdleRight, idle.Width - TopIdleRight.Width, 0);
                    idleG.DrawImage(TopIdleCenter, new System.Drawing.Rectangle(TopIdleLeft.Width, 0, idle.Width - TopIdleLeft.Width - TopIdleRight.Width, idle.Height + 1), new System.Drawing.Rectangle(0, 0, TopIdleCenter.Width, TopIdleCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(TopDisabledLeft, 0, 0);
                    disabledG.DrawImage(TopDisabledRight, disabled.Width - TopDisabledRight.Width, 0);
                    disabledG.DrawImage(TopDisabledCenter, new System.Drawing.Rectangle(TopDisabledLeft.Width, 0, disabled.Width - TopDisabledLeft.Width - TopDisabledRight.Width, disabled.Height + 1), new System.Drawing.Rectangle(0, 0, TopDisabledCenter.Width, TopDisabledCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                }
                else if (index > 0 && index == items - 1)
                {

                    focused = new System.Drawing.Bitmap(this.Width, BottomFillCenter.Height);
                    focusedG = System.Drawing.Graphics.FromImage(focused);

                    idle = new System.Drawing.Bitmap(this.Width, BottomFillCenter.Height);
                    idleG = System.Drawing.Graphics.FromImage(idle);

                    disabled = new System.Drawing.Bitmap(this.Width, BottomFillCenter.Height);
                    disabledG = System.Drawing.Graphics.FromImage(disabled);

                    focusedG.DrawImage(BottomFillLeft, 0, 0);
                    focusedG.DrawImage(BottomFillRight, focused.Width - BottomFillRight.Width, 0);
                    focusedG.DrawImage(BottomFillCenter, new System.Drawing.Rectangle(BottomFillLeft.Width, 0, focused.Width - BottomFillLeft.Width - BottomFillRight.Width, focused.Height), new System.Drawing.Rectangle(0, 0, BottomFillCenter.Width, BottomFillCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(BottomIdleLeft, 0, 0);
                    idleG.DrawImage(BottomIdleRight, idle.Width - BottomIdleRight.Width, 0);
                    idleG.DrawImage(BottomIdleCenter, new System.Drawing.Rectangle(BottomIdleLeft.Width, 0, idle.Width - BottomIdleLeft.Width - BottomIdleRight.Width, idle.Height), new System.Drawing.Rectangle(0, 0, BottomIdleCenter.Width, BottomIdleCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(BottomDisabledLeft, 0, 0);
                    disabledG.DrawImage(BottomDisabledRight, disabled.Width - BottomDisabledRight.Width, 0);
                    disabledG.DrawImage(BottomDisabledCenter, new System.Drawing.Rectangle(BottomDisabledLeft.Width, 0, disabled.Width - BottomDisabledLeft.Width - BottomDisabledRight.Width, disabled.Height), new System.Drawing.Rectangle(0, 0, BottomDisabledCenter.Width, BottomDisabledCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                }
                else
                {

                    focused = new System.Drawing.Bitmap(this.Width, CenterFillCenter.Height);
                    focusedG = System.Drawing.Graphics.FromImage(focused);

                    idle = new System.Drawing.Bitmap(this.Width, CenterFillCenter.Height);
                    idleG = System.Drawing.Graphics.FromImage(idle);

                    disabled = new System.Drawing.Bitmap(this.Width, CenterFillCenter.Height);
                    disabledG = System.Drawing.Graphics.FromImage(disabled);

                    focusedG.DrawImage(CenterFillLeft, 0, 0);
                    focusedG.DrawImage(CenterFillRight, focused.Width - CenterFillRight.Width, 0);
                    focusedG.DrawImage(CenterFillCenter, new System.Drawing.Rectangle(CenterFillLeft.Width, 0, focused.Width - CenterFillLeft.Width - CenterFillRight.Width, focused.Height + 1), new System.Drawing.Rectangle(0, 0, CenterFillCenter.Width, CenterFillCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    idleG.DrawImage(CenterIdleLeft, 0, 0);
                    idleG.DrawImage(CenterIdleRight, idle.Width - CenterIdleRight.Width, 0);
                    idleG.DrawImage(CenterIdleCenter, new System.Drawing.Rectangle(CenterIdleLeft.Width, 0, idle.Width - CenterIdleLeft.Width - CenterIdleRight.Width, idle.Height + 1), new System.Drawing.Rectangle(0, 0, CenterIdleCenter.Width, CenterIdleCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                    disabledG.DrawImage(CenterDisabledLeft, 0, 0);
                    disabledG.DrawImage(CenterDisabledRight, disabled.Width - CenterDisabledRight.Width, 0);
                    disabledG.DrawImage(CenterDisabledCenter, new System.Drawing.Rectangle(CenterDisabledLeft.Width, 0, disabled.Width - CenterDisabledLeft.Width - CenterDisabledRight.Width, disabled.Height + 1), new System.Drawing.Rectangle(0, 0, CenterDisabledCenter.Width, CenterDisabledCenter.Height), System.Drawing.GraphicsUnit.Pixel);

                }

                System.Drawing.SizeF s = focusedG.MeasureString(item.Item.Text, Font);

                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(System.Drawing.Color.White)) focusedG.DrawString(item.Item.Text, Font, brush, (focused.Width - s.Width) / 2, (focused.Height - s.Height) / 2);
                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(System.Drawing.Color.Black)) idleG.DrawString(item.Item.Text, Font, brush, (idle.Width - s.Width) / 2, (idle.Height - s.Height) / 2);
                using (System.Drawing.SolidBrush brush = new System.Drawing.SolidBrush(DisabledColor)) disabledG.DrawString(item.Item.Text, Font, brush, (disabled.Width - s.Width) / 2, (disabled.Height - s.Height) / 2);

                disabledG.Dispose();
                focusedG.Dispose();
                idleG.Dispose();

                if (item.Disabled != null) item.Disabled.Dispose();
                if (item.Focused != null) item.Focused.Dispose();
                if (item.Idle != null) item.Idle.Dispose();

                item.Disabled = disabled;
                item.Focused = focused;
                item.Idle = idle;

            }

        }

        // Setting Valid before Invalidate makes the requested paint draw the new bitmaps instead
        // of rebuilding again.
        Valid = true;
        Invalidate();

    }

    /// <summary>
    /// Releases the container and the per-item bitmaps this control rendered. The static image
    /// pieces are shared by all instances and are left alone.
    /// </summary>
    protected override void Dispose(bool disposing)
    {
        if (disposing && (components != null)) components.Dispose();
        if (disposing)
        {
            foreach (GraphicsCache item in _Items)
            {
                if (item.Disabled != null) item.Disabled.Dispose();
                if (item.Focused != null) item.Focused.Dispose();
                if (item.Idle != null) item.Idle.Dispose();
            }
        }
        base.Dispose(disposing);
    }

    /// <summary>
    /// Creates the component container that Dispose releases.
    /// </summary>
    private void InitializeComponent()
    {
        this.components = new System.ComponentModel.Container();
    }

    #endregion

}
}
