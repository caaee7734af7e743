using System.Drawing;

namespace System.Windows.Forms
{
    /// <summary>
    /// The menus' list: a ListBoxAdv under the name the forms (and SystemUtil's type check) use.
    /// </summary>
    public class ListBoxEx : ListBoxAdv
    {
    }

    /// <summary>
    /// A ListBoxAdv row set up through Text, Font, ForeColor and SecondText, which it keeps in the
    /// PrimaryText and SecondaryText that the list draws.
    /// </summary>
    public class ListItem : ListItemAdv
    {
        public ListItem()
        {
            PrimaryText = new ListItemAdvText() { Text = Text, Font = Font, Color = ForeColor };
        }

        public string SecondText
        {
            get { return SecondaryText == null ? null : SecondaryText.Text; }
            set { SecondaryText = new ListItemAdvText() { Text = value, Font = Font, Color = ForeColor }; }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            PrimaryText.Text = Text;
            base.OnTextChanged(e);
        }

        protected override void OnFontChanged(EventArgs e)
        {
            PrimaryText.Font = Font;
            if (SecondaryText != null) SecondaryText.Font = Font;
            base.OnFontChanged(e);
        }

        protected override void OnForeColorChanged(EventArgs e)
        {
            PrimaryText.Color = ForeColor;
            if (SecondaryText != null) SecondaryText.Color = ForeColor;
            base.OnForeColorChanged(e);
        }
    }
}
