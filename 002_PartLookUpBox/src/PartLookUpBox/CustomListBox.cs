/*
 * A ListBox that tracks whether it holds focus and carries a one-shot flag. Callers set the flag
 * with NextIndexChangeIsNav and read it with IsNav. The next selection change clears the flag.
 * SelectedIndexChanged is not raised when the selection becomes empty.
 */
using System;
using System.Windows.Forms;

namespace PartLookUpBox
{
    public class CustomListBox : System.Windows.Forms.ListBox
    {
        private bool _hasFocus;
        private bool _nextIndexChangeIsNav;

        public bool HasFocus
        {
            get
            {
                return _hasFocus;
            }
        }

        public CustomListBox()
        {
        }

        /// <summary>
        /// Call this just before changing the selection, so that SelectedIndexChanged handlers see
        /// IsNav return true for that one change.
        /// </summary>
        public void NextIndexChangeIsNav()
        {
            _nextIndexChangeIsNav = true;
        }

        public bool IsNav()
        {
            return _nextIndexChangeIsNav;
        }

        protected override void OnMouseDown(System.Windows.Forms.MouseEventArgs e)
        {
            base.OnMouseDown(e);
        }

        protected override void OnGotFocus(System.EventArgs e)
        {
            _hasFocus = true;

            base.OnGotFocus(e);
        }

        protected override void OnLostFocus(System.EventArgs e)
        {
            _hasFocus = false;

            base.OnLostFocus(e);
        }

        protected override void OnClick(System.EventArgs e)
        {
            base.OnClick(e);
        }

        /// <summary>
        /// Handlers run before the flag is reset, so IsNav is still true inside them. A change to
        /// -1 raises no event but still clears the flag.
        /// </summary>
        protected override void OnSelectedIndexChanged(System.EventArgs e)
        {
            if (this.SelectedIndex != -1)
            {
                base.OnSelectedIndexChanged(e);
            }
            _nextIndexChangeIsNav = false;
        }
    }
}
