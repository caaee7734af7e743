/*
 * Holds the orientation values and the state of one segment of a SegmentedButton. Parent can only
 * be set from inside this assembly, and once it is set the Text and Disabled setters ask that
 * button to repaint.
 */
using System;
using System.Windows.Forms;

namespace CustomControls
{
    public enum SegmentedOrientation
    {
        Horizontal,
        Vertical
    }

    /// <summary>
    /// One segment of a SegmentedButton. The button draws it and raises its events through the
    /// Trigger methods.
    /// </summary>
    public class SegmentedButtonItem
    {
        private string _Text = "";
        private bool _Disabled;

        public event EventHandler Click;
        public event EventHandler Selected;
        public event EventHandler Unselected;
        public event MouseEventHandler MouseDown;
        public event MouseEventHandler MouseUp;

        public SegmentedButton Parent { get; internal set; }
        public bool Focused { get; set; }
        public bool Validated { get; set; }

        /// <summary>
        /// The caption is drawn into the button's cached bitmaps, so a new caption rebuilds them.
        /// </summary>
        public string Text
        {
            get { return _Text; }
            set
            {
                _Text = value;
                // Before the item is added to a button, Parent is null, so a new caption is only
                // stored and nothing is redrawn.
                if (Parent != null)
                {
                    Parent.Valid = false;
                    Parent.Invalidate();
                }
            }
        }

        public bool Disabled
        {
            get { return _Disabled; }
            set
            {
                // Unlike Text, this leaves the button's Valid flag alone and clears only this
                // item's Validated flag before the repaint.
                _Disabled = value;
                Validated = false;
                if (Parent != null) Parent.Invalidate();
            }
        }

        /// <summary>
        /// Each Trigger method passes on the sender and arguments it is given unchanged, and does
        /// nothing when no handler is attached.
        /// </summary>
        internal void TriggerClick(object sender, EventArgs e) { if (Click != null) Click(sender, e); }
        internal void TriggerSelected(object sender, EventArgs e) { if (Selected != null) Selected(sender, e); }
        internal void TriggerUnselected(object sender, EventArgs e) { if (Unselected != null) Unselected(sender, e); }
        internal void TriggerMouseDown(object sender, MouseEventArgs e) { if (MouseDown != null) MouseDown(sender, e); }
        internal void TriggerMouseUp(object sender, MouseEventArgs e) { if (MouseUp != null) MouseUp(sender, e); }
    }
}
