/*
 * Shows a single row of tags on a light grey background, drawing for each TagItem the bitmap that
 * its GetTag returns for that background color. Tags are laid out left to right in list order, and
 * Add and Clear change the list and then request a repaint.
 */
using System.ComponentModel;
using System.Drawing;
using System.Collections.Generic;
using System.Windows.Forms;

namespace CustomControls
{
    public class TagsView : System.Windows.Forms.Control
    {

        #region "Base"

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

        #endregion

        #region "Values"

        #endregion

        #region "Methods"

        #endregion

        #region "Fields"
        List<TagItem> Tags = new List<TagItem> { };
        #endregion

        #region "Constructors"
        public TagsView()
        {
            this.InitializeComponent();

        }

        #endregion

        #region "Subs"
        protected override void OnPaint(PaintEventArgs pe)
        {
            pe.Graphics.Clear(Color.FromArgb(237, 237, 237));


            int TagMargin = 6;
            int MaxWidth = Width - TagMargin * 2;
            int CurrentPosition = 0;

            Bitmap Bmp;
            foreach (TagItem i in Tags)
            {
                Bmp = i.GetTag(Color.FromArgb(237, 237, 237));
                // The first tag that would pass the right margin ends the row, and later tags are
                // not drawn even if they are narrower. With Width 100 the limit is 88: two tags 40
                // wide go at x = 6 and x = 49, and a third is cut off.
                if (CurrentPosition + Bmp.Width + TagMargin / 2 > MaxWidth)
                {
                    break;
                }
                pe.Graphics.DrawImage(Bmp, TagMargin + CurrentPosition, (Height - Bmp.Height)/2);
                CurrentPosition += Bmp.Width + TagMargin / 2;
            }
            base.OnPaint(pe);
        }

        public void Add(TagItem Tag)
        {
            Tags.Add(Tag);
            Invalidate();
        }

        public void Add(string Tag, Color TagColor)
        {
            TagItem _TagItem = new TagItem();
            _TagItem.Text = Tag;
            _TagItem.Color = TagColor;
            Add(_TagItem);
        }

        public void Clear()
        {
            Tags.Clear();
            Invalidate();
        }
        #endregion

    }
}
