/*
 * Maps each embedded skin image to an internal property that decodes it again through Get on every
 * read. Two reads of one property give two independent Bitmaps, so each caller owns what it
 * receives and should dispose of it. A property works only if a PNG was embedded under exactly its
 * name.
 */
using System.Drawing;

namespace CustomControls.Properties
{
    /// <summary>
    /// The skin images, embedded from Resources/*.png (blank placeholders); each read returns a new Bitmap.
    /// The centre slices are 240 px wide: libgdiplus copies a rectangle unscaled when only its width
    /// changes, so a slice as wide as the screen still fills the stretched area.
    /// </summary>
    internal static class Resources
    {
        /// <summary>
        /// The manifest name is "CustomControls.Resources." + name + ".png", so a name must match
        /// the embedded file exactly, case included. An unknown name gives a null stream, and the
        /// Bitmap constructor then throws. The stream is left open because GDI+ needs a Bitmap's
        /// source stream for the whole life of the Bitmap.
        /// </summary>
        static Bitmap Get(string name)
        {
            return new Bitmap(typeof(Resources).Assembly.GetManifestResourceStream("CustomControls.Resources." + name + ".png"));
        }

        /// <summary>
        /// Bottom, Center and Top each come in a Fill set and an Idle set of three images: the left
        /// end, the right end and the centre slice that, by the note above, is drawn stretched.
        /// </summary>
        internal static Bitmap BottomFillCenter { get { return Get("BottomFillCenter"); } }
        internal static Bitmap BottomFillLeft { get { return Get("BottomFillLeft"); } }
        internal static Bitmap BottomFillRight { get { return Get("BottomFillRight"); } }
        internal static Bitmap BottomIdleCenter { get { return Get("BottomIdleCenter"); } }
        internal static Bitmap BottomIdleLeft { get { return Get("BottomIdleLeft"); } }
        internal static Bitmap BottomIdleRight { get { return Get("BottomIdleRight"); } }
        /// <summary>
        /// Checked and unchecked pairs for the box and radio images.
        /// </summary>
        internal static Bitmap Box_Checked { get { return Get("Box_Checked"); } }
        internal static Bitmap Box_Unchecked { get { return Get("Box_Unchecked"); } }
        internal static Bitmap CenterFillCenter { get { return Get("CenterFillCenter"); } }
        internal static Bitmap CenterFillLeft { get { return Get("CenterFillLeft"); } }
        internal static Bitmap CenterFillRight { get { return Get("CenterFillRight"); } }
        internal static Bitmap CenterIdleCenter { get { return Get("CenterIdleCenter"); } }
        internal static Bitmap CenterIdleLeft { get { return Get("CenterIdleLeft"); } }
        internal static Bitmap CenterIdleRight { get { return Get("CenterIdleRight"); } }
        internal static Bitmap ListBoxMobile_Arrow { get { return Get("ListBoxMobile_Arrow"); } }
        internal static Bitmap Radio_Checked { get { return Get("Radio_Checked"); } }
        internal static Bitmap Radio_Unchecked { get { return Get("Radio_Unchecked"); } }
        /// <summary>
        /// The SButton images come in four states, Blue, Disabled, Idle and Pressed, and each state
        /// has a left end, a right end and a centre slice.
        /// </summary>
        internal static Bitmap SButton_Blue_Center { get { return Get("SButton_Blue_Center"); } }
        internal static Bitmap SButton_Blue_Left { get { return Get("SButton_Blue_Left"); } }
        internal static Bitmap SButton_Blue_Right { get { return Get("SButton_Blue_Right"); } }
        internal static Bitmap SButton_Disabled_Center { get { return Get("SButton_Disabled_Center"); } }
        internal static Bitmap SButton_Disabled_Left { get { return Get("SButton_Disabled_Left"); } }
        internal static Bitmap SButton_Disabled_Right { get { return Get("SButton_Disabled_Right"); } }
        internal static Bitmap SButton_Idle_Center { get { return Get("SButton_Idle_Center"); } }
        internal static Bitmap SButton_Idle_Left { get { return Get("SButton_Idle_Left"); } }
        internal static Bitmap SButton_Idle_Right { get { return Get("SButton_Idle_Right"); } }
        internal static Bitmap SButton_Pressed_Center { get { return Get("SButton_Pressed_Center"); } }
        internal static Bitmap SButton_Pressed_Left { get { return Get("SButton_Pressed_Left"); } }
        internal static Bitmap SButton_Pressed_Right { get { return Get("SButton_Pressed_Right"); } }
        /// <summary>
        /// The Seg images give a fill plus left and right ends for the Disabled, Focused and Idle
        /// states, and separate left and right Cap images for the Focused state only.
        /// </summary>
        internal static Bitmap Seg_Fill_Disabled { get { return Get("Seg_Fill_Disabled"); } }
        internal static Bitmap Seg_Fill_Focused { get { return Get("Seg_Fill_Focused"); } }
        internal static Bitmap Seg_Fill_Idle { get { return Get("Seg_Fill_Idle"); } }
        internal static Bitmap Seg_Left_Cap_Focused { get { return Get("Seg_Left_Cap_Focused"); } }
        internal static Bitmap Seg_Left_Disabled { get { return Get("Seg_Left_Disabled"); } }
        internal static Bitmap Seg_Left_Focused { get { return Get("Seg_Left_Focused"); } }
        internal static Bitmap Seg_Left_Idle { get { return Get("Seg_Left_Idle"); } }
        internal static Bitmap Seg_Right_Cap_Focused { get { return Get("Seg_Right_Cap_Focused"); } }
        internal static Bitmap Seg_Right_Disabled { get { return Get("Seg_Right_Disabled"); } }
        internal static Bitmap Seg_Right_Focused { get { return Get("Seg_Right_Focused"); } }
        internal static Bitmap Seg_Right_Idle { get { return Get("Seg_Right_Idle"); } }
        internal static Bitmap TopFillCenter { get { return Get("TopFillCenter"); } }
        internal static Bitmap TopFillLeft { get { return Get("TopFillLeft"); } }
        internal static Bitmap TopFillRight { get { return Get("TopFillRight"); } }
        internal static Bitmap TopIdleCenter { get { return Get("TopIdleCenter"); } }
        internal static Bitmap TopIdleLeft { get { return Get("TopIdleLeft"); } }
        internal static Bitmap TopIdleRight { get { return Get("TopIdleRight"); } }
    }
}
