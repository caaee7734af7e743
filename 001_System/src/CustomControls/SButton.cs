/*
 * Draws a skinned push button from prebuilt bitmaps, one for each look. CacheRender builds each
 * look from a left cap, a stretched center and a right cap, using images that every instance
 * shares, and centers the control's text on top. The bitmaps match the control's size, so OnResize
 * rebuilds them when the size changes. The Text setter also rebuilds them, because the text is
 * drawn into them. OnPaint only copies one cached bitmap: the disabled one while Disabled is set,
 * the pressed one while a mouse button is held, and otherwise the blue one.
 */
using System;
using System.ComponentModel;
using System.Drawing;

using System.Drawing.Drawing2D;
using System.Windows.Forms;

namespace CustomControls 
{
    #region "Button Class"

    public class SButton : System.Windows.Forms.Control
    {

        #region "Values"
        /// <summary>
        /// Per-instance bitmaps the size of the control, built by CacheRender, which disposes each
        /// one it replaces.
        /// </summary>
        Bitmap gBlue, gDisabled, gIdle, gPressed;
        /// <summary>
        /// Static initializers run once for the class, so every SButton shares these cap and center
        /// images; CacheRender only reads from them.
        /// </summary>
        static Bitmap SButton_Blue_Center = CustomControls.Properties.Resources.SButton_Blue_Center;
        static Bitmap SButton_Blue_Left = CustomControls.Properties.Resources.SButton_Blue_Left;
        static Bitmap SButton_Blue_Right = CustomControls.Properties.Resources.SButton_Blue_Right;

        static Bitmap SButton_Disabled_Center = CustomControls.Properties.Resources.SButton_Disabled_Center;
        static Bitmap SButton_Disabled_Left = CustomControls.Properties.Resources.SButton_Disabled_Left;
        static Bitmap SButton_Disabled_Right = CustomControls.Properties.Resources.SButton_Disabled_Right;

        static Bitmap SButton_Idle_Center = CustomControls.Properties.Resources.SButton_Idle_Center;
        static Bitmap SButton_Idle_Left = CustomControls.Properties.Resources.SButton_Idle_Left;
        static Bitmap SButton_Idle_Right = CustomControls.Properties.Resources.SButton_Idle_Right;

        static Bitmap SButton_Pressed_Center = CustomControls.Properties.Resources.SButton_Pressed_Center;
        static Bitmap SButton_Pressed_Left = CustomControls.Properties.Resources.SButton_Pressed_Left;
        static Bitmap SButton_Pressed_Right = CustomControls.Properties.Resources.SButton_Pressed_Right;
        #endregion

        #region "Properties"
        public override string Text
        {
            get
            {
                return base.Text;
            }
            set
            {
                base.Text = value;
                // The text is drawn into the cached bitmaps, so they are rebuilt before the
                // repaint request, or the old text would still show.
                CacheRender();
                Invalidate();
            }
        }

        private bool _Disabled;
        public bool Disabled
        {
            get { return _Disabled; }
            set
            {
                // A repaint is enough here, because the disabled bitmap is built alongside the
                // others and OnPaint picks it while this flag is set.
                _Disabled = value;
                Invalidate();
            }
        }
        /// <summary>
        /// True from a mouse press until the release or a loss of focus; OnPaint shows the pressed
        /// bitmap while it is set.
        /// </summary>
        private bool _MouseDown;
        #endregion

        #region "Constructors"
        public SButton() : base()
        {
            InitializeComponent();
            // Setting Height raises OnResize; the bitmaps are first built once the control has a
            // width as well.
            Height = 22;
            CacheRender();
        }
        #endregion

        #region "Subs"
        protected override void OnPaint(PaintEventArgs pe)
        {

            // Disabled takes precedence over pressed, so holding the mouse on a disabled button
            // still shows the disabled look.
            if (Disabled)
                pe.Graphics.DrawImage(gDisabled, 0, 0);
            else if (_MouseDown)
                pe.Graphics.DrawImage(gPressed, 0, 0);
            else
                pe.Graphics.DrawImage(gBlue, 0, 0);

            base.OnPaint(pe);

        }

        protected override void OnResize(System.EventArgs e)
        {

            // Rebuilds when any cache is missing (CacheRender returns early at a zero size) or
            // when the new size differs from the idle bitmap's size, which all four bitmaps share.
            if (gBlue == null || gIdle == null || gDisabled == null || gPressed == null || Size != gIdle.Size)
            {
                CacheRender();
            }
            base.OnResize(e);

        }

        protected override void OnMouseDown(MouseEventArgs e)
        {
            _MouseDown = true;
            Invalidate();
            base.OnMouseDown(e);
        }

        protected override void OnMouseUp(MouseEventArgs e)
        {
            _MouseDown = false;
            Invalidate();
            base.OnMouseUp(e);
        }

        protected override void OnClick(System.EventArgs e)
        {
            base.OnClick(e);
        }

        protected override void OnLostFocus(EventArgs e)
        {
            // Clears the pressed look when focus leaves, so the look does not depend on a matching
            // mouse up.
            _MouseDown = false;
            Invalidate();
            base.OnLostFocus(e);
        }

        private void CacheRender()
        { 
            // With no area there is nothing to draw into, and the fields keep their previous
            // bitmaps or stay null.
            if (Width == 0 || Height == 0) return;
            Bitmap off = new Bitmap(Width, Height);
            Bitmap off1 = new Bitmap(Width, Height);
            Bitmap off2 = new Bitmap(Width, Height);
            Bitmap off3 = new Bitmap(Width, Height);

            Graphics gfx = Graphics.FromImage(off);
            Graphics gfx1 = Graphics.FromImage(off1);
            Graphics gfx2 = Graphics.FromImage(off2);
            Graphics gfx3 = Graphics.FromImage(off3);

            // Measured once and used to center the text in all four bitmaps: with Width 100 and
            // text 40 wide, the text starts at x = 30, and the height is centered the same way.
            SizeF textsize = gfx.MeasureString(Text, Font);

            //Blue
            gfx.DrawImage(SButton_Blue_Left, 0, 0);
            // Caps are drawn at their own size, the left one at x = 0 and the right one flush with
            // the right edge.
            gfx.DrawImage(SButton_Blue_Right, Width - SButton_Blue_Right.Width, 0);
            // The whole center image is stretched over the gap between the caps and over the full
            // height: with Width 100 and 5-pixel caps it fills x = 5 to 95.
            gfx.DrawImage(SButton_Blue_Center, new Rectangle(SButton_Blue_Left.Width, 0, Width - SButton_Blue_Left.Width - SButton_Blue_Right.Width, Height), new Rectangle(0, 0, SButton_Blue_Center.Width, SButton_Blue_Center.Height), GraphicsUnit.Pixel);
            gfx.DrawString(Text, Font, Brushes.White, (Width - textsize.Width) / 2, (Height - textsize.Height) / 2);
            // The old bitmap is disposed only now, after its replacement has been fully drawn.
            if (gBlue != null) gBlue.Dispose();
            gBlue = off;

            //Disabled
            gfx1.DrawImage(SButton_Disabled_Left, 0, 0);
            gfx1.DrawImage(SButton_Disabled_Right, Width - SButton_Disabled_Right.Width, 0);
            gfx1.DrawImage(SButton_Disabled_Center, new Rectangle(SButton_Disabled_Left.Width, 0, Width - SButton_Disabled_Left.Width - SButton_Disabled_Right.Width, Height), new Rectangle(0, 0, SButton_Disabled_Center.Width, SButton_Disabled_Center.Height), GraphicsUnit.Pixel);
            // Each look has its own text color: white on the blue and pressed bitmaps, light grey
            // when disabled, dark grey when idle.
            using (SolidBrush brush1 = new SolidBrush(Color.FromArgb(184, 184, 184)))
                gfx1.DrawString(Text, Font, brush1, (Width - textsize.Width) / 2, (Height - textsize.Height) / 2);
            if (gDisabled != null) gDisabled.Dispose();
            gDisabled = off1;

            //Idle
            gfx2.DrawImage(SButton_Idle_Left, 0, 0);
            gfx2.DrawImage(SButton_Idle_Right, Width - SButton_Idle_Right.Width, 0);
            gfx2.DrawImage(SButton_Idle_Center, new Rectangle(SButton_Idle_Left.Width, 0, Width - SButton_Idle_Left.Width - SButton_Idle_Right.Width, Height), new Rectangle(0, 0, SButton_Idle_Center.Width, SButton_Idle_Center.Height), GraphicsUnit.Pixel);
            using (SolidBrush brush2 = new SolidBrush(Color.FromArgb(87, 87, 87)))
                gfx2.DrawString(Text, Font, brush2, (Width - textsize.Width) / 2, (Height - textsize.Height) / 2);
            if (gIdle != null) gIdle.Dispose();
            gIdle = off2;

            //Pressed
            gfx3.DrawImage(SButton_Pressed_Left, 0, 0);
            gfx3.DrawImage(SButton_Pressed_Right, Width - SButton_Pressed_Right.Width, 0);
            gfx3.DrawImage(SButton_Pressed_Center, new Rectangle(SButton_Pressed_Left.Width, 0, Width - SButton_Pressed_Left.Width - SButton_Pressed_Right.Width, Height), new Rectangle(0, 0, SButton_Pressed_Center.Width, SButton_Pressed_Center.Height), GraphicsUnit.Pixel);
            gfx3.DrawString(Text, Font, Brushes.White, (Width - textsize.Width) / 2, (Height - textsize.Height) / 2);
            if (gPressed != null) gPressed.Dispose();
            gPressed = off3;

            // The Graphics objects are released here, while the bitmaps they drew on stay with the
            // fields.
            gfx.Dispose();
            gfx1.Dispose();
            gfx2.Dispose();
            gfx3.Dispose();
     
        }
        #endregion

        #region "Components"
        private System.ComponentModel.IContainer components;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
        }
        #endregion

    }

    #endregion

    /// <summary>
    /// The forms' name for the skinned button.
    /// </summary>
    public class XButon : SButton
    {
    }

}
