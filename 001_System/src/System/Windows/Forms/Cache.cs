/*
 * Holds the pair of bitmaps a list item renders for itself: one for the unselected look and one
 * for the selected look.
 */
using System.Drawing;

namespace System.Windows.Forms
{
    public class Cache
    {

        public Bitmap Normal;
        public Bitmap Selected;

        public Cache()
        {
        }
    }
}
