/*
 * Drives the program's custom controls as a user would. The test-only subclasses at the top feed
 * taps, drags, keys and paints straight into each control's protected handlers, and the tests then
 * check the selection, the raised events, the drawn pixels and the data-bound items. List taps
 * pick rows by height: in the cases below, a tap at y lands on row TopIndex + y / ItemHeight. The
 * combo-box tests type whole scans, each ending in Enter.
 */
using System;
using System.ComponentModel;
using System.Data;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using CustomControls;
using Xunit;

namespace Controls.Tests
{
    // Each control below gets the user's taps and keys through its own protected handlers.
    class MenuList : ListBoxEx
    {
        public void Tap(int x, int y)
        {
            // Press and release use the same arguments, so both land on one point and make a
            // complete tap rather than a drag.
            var e = new MouseEventArgs(MouseButtons.Left, 1, x, y, 0);
            OnMouseDown(e);
            OnMouseUp(e);
        }
        // A key press as the message loop hands it over: first offered as a dialog key (which
        // would move the focus), then delivered to the control.
        public void Key(Keys key)
        {
            // Reading Handle creates the control's window if it has none yet; the key code travels
            // in wParam, the way WM_KEYDOWN carries it.
            var m = Message.Create(Handle, 0x100 /* WM_KEYDOWN */, (IntPtr)key, IntPtr.Zero);
            if (!PreProcessMessage(ref m)) WndProc(ref m);
        }
        public void PaintTo(Graphics g) { OnPaint(new PaintEventArgs(g, ClientRectangle)); }
    }

    class Segments : SegmentedButton
    {
        public void Tap(int x)
        {
            // The y of 10 falls inside the 25 px height that every segment test gives the button.
            var e = new MouseEventArgs(MouseButtons.Left, 1, x, 10, 0);
            OnMouseDown(e);
            OnMouseUp(e);
        }
        // A press on one point and its release on another, as when the stylus slides off.
        public void Drag(int fromX, int toX)
        {
            OnMouseDown(new MouseEventArgs(MouseButtons.Left, 1, fromX, 10, 0));
            OnMouseUp(new MouseEventArgs(MouseButtons.Left, 1, toX, 10, 0));
        }
    }

    class MobileList : ListBoxMobile
    {
        public void Tap(int x, int y)
        {
            using (var bmp = new Bitmap(Width, Height))
            using (var g = Graphics.FromImage(bmp))
                PaintTo(g);   // shown before it is tapped

            var e = new MouseEventArgs(MouseButtons.Left, 1, x, y, 0);
            OnMouseDown(e);
            OnMouseUp(e);
        }
        /// <summary>
        /// Unlike MenuList.Key, this calls OnKeyDown directly, so no dialog-key step runs first.
        /// </summary>
        public void Key(Keys key) { OnKeyDown(new KeyEventArgs(key)); }
        public void PaintTo(Graphics g) { OnPaint(new PaintEventArgs(g, ClientRectangle)); }
    }

    class ScanBox : SmartComboBox
    {
        /// <summary>
        /// Sends one KeyPress per character, back to back with no pause, so a string ending in \r
        /// plays a whole scan followed by Enter.
        /// </summary>
        public void Type(string keys) { foreach (char c in keys) OnKeyPress(new KeyPressEventArgs(c)); }
    }

    public class ControlsTests
    {
        /// <summary>
        /// Six captions; at ItemHeight 40 and a 240 px height, all six rows fit without scrolling.
        /// </summary>
        static readonly string[] MenuTexts = { "Shipping / Receiving", "Bin Move / Put Away", "Inventory", "Tools", "Check In / Out", "My Tasks" };

        // Set up the way frmMenu's designer does it: items added first, then given font, colour and text.
        static MenuList NewMenu()
        {
            var lb = new MenuList();
            lb.BackColor = Color.FromArgb(51, 51, 50);
            lb.EvenItemColor = lb.BackColor;
            lb.ForeColor = Color.White;
            lb.ItemHeight = 40;
            var items = new ListItem[MenuTexts.Length];
            // Each item is added still empty. Its font, colour and caption arrive afterwards
            // through ListItem's change handlers, which copy them into the PrimaryText the list
            // draws.
            for (int i = 0; i < items.Length; i++) lb.Items.Add(items[i] = new ListItem());
            lb.LineColor = Color.White;
            lb.SelectedIndex = -1;
            lb.ShowLines = true;
            lb.ShowScrollbar = true;
            lb.Size = new Size(216, 240);
            for (int i = 0; i < items.Length; i++)
            {
                items[i].Font = new Font("Microsoft Sans Serif", 9f, FontStyle.Bold);
                items[i].ForeColor = Color.White;
                items[i].ImageIndex = i;
                items[i].Text = MenuTexts[i];
            }
            return lb;
        }

        [Fact]
        public void TappingAMenuRowSelectsItAndRaisesSelectedIndexChanged()
        {
            var lb = NewMenu();
            int raised = 0;
            lb.SelectedIndexChanged += (s, e) => raised++;

            // y = 90 lies in the third 40 px row (80 to 119), so the result is index 2, whose
            // caption is MenuTexts[2].
            lb.Tap(50, 2 * 40 + 10);

            Assert.Equal(2, lb.SelectedIndex);
            Assert.Equal(1, raised);
            Assert.Equal("Inventory", lb.Items[lb.SelectedIndex].Text);
        }

        [Fact]
        public void AnItemGreyedThroughForeColorIsDrawnGreyAndReadsBackGrey()
        {
            var lb = NewMenu();
            ListItem check = (ListItem)lb.Items[4];
            check.ForeColor = Color.Gray;   // what SystemUtil does for an item without permission

            Color c = ((ListItem)lb.Items[4]).ForeColor;   // what frmMenu compares
            // Only R, G and B are compared, because Color equality also compares the name, and a
            // colour that reads back unnamed would not equal the named Color.Gray.
            Assert.True(c.R == Color.Gray.R && c.G == Color.Gray.G && c.B == Color.Gray.B);
            using (var bmp = new Bitmap(lb.Width, lb.Height))
            {
                using (var g = Graphics.FromImage(bmp)) lb.PaintTo(g);
                // Row 0 proves that white text is drawn at all, so finding no white in row 4 shows
                // its grey colour was used; Gray (128, 128, 128) is distinct from the 51, 51, 50
                // background.
                Assert.True(HasPixel(bmp, 0, Color.White));
                Assert.False(HasPixel(bmp, 4, Color.White));
                Assert.True(HasPixel(bmp, 4, Color.Gray));
            }
        }

        static bool HasPixel(Bitmap bmp, int row, Color color)
        {
            // Scans y from 3 to 36 inside the row (163 to 196 for row 4) and x from 2 to 199. This
            // keeps clear of the row edges, where the white lines between rows (ShowLines,
            // LineColor) could give a false match.
            for (int y = row * 40 + 3; y < row * 40 + 37; y++)
                for (int x = 2; x < 200; x++)
                {
                    Color p = bmp.GetPixel(x, y);
                    if (p.R == color.R && p.G == color.G && p.B == color.B) return true;
                }
            return false;
        }

        [Fact]
        public void ArrowKeysMoveTheListSelection()
        {
            using (var form = new Form())
            {
                var lb = NewMenu();
                form.Controls.Add(lb);
                // A second focusable control gives the focus somewhere to go, so the final Focused
                // check shows the arrow keys were not taken as focus moves.
                form.Controls.Add(new TextBox());
                form.Show();
                lb.Focus();
                // The start index is set before the handler is attached, so only the three key
                // moves are counted.
                lb.SelectedIndex = 0;
                int raised = 0;
                lb.SelectedIndexChanged += (s, e) => raised++;

                lb.Key(Keys.Down);
                lb.Key(Keys.Down);
                Assert.Equal(2, lb.SelectedIndex);
                lb.Key(Keys.Up);
                Assert.Equal(1, lb.SelectedIndex);
                Assert.Equal(3, raised);
                Assert.True(lb.Focused);
            }
        }

        [Fact]
        public void DownStopsAtTheLastItem()
        {
            var lb = NewMenu();
            lb.SelectedIndex = MenuTexts.Length - 1;
            lb.Key(Keys.Down);
            Assert.Equal(MenuTexts.Length - 1, lb.SelectedIndex);

            // Without the scrollbar, too, where Down moves up to the last item.
            var plain = new MenuList { ShowScrollbar = false, Size = new Size(216, 240) };
            plain.Items.Add(new ListItem { Text = "Tools" });
            plain.Items.Add(new ListItem { Text = "My Tasks" });
            plain.SelectedIndex = 0;
            plain.Key(Keys.Down);
            plain.Key(Keys.Down);
            Assert.Equal(1, plain.SelectedIndex);
            var list = new MobileList { ShowScrollbar = false, Size = new Size(240, 200), ItemHeight = 48 };
            list.Items.Add("Bin: A1");
            list.Items.Add("Bin: B2");
            // y = 10 is in the first 48 px row, so index 0 is selected before the two Down
            // presses.
            list.Tap(50, 10);
            list.Key(Keys.Down);
            list.Key(Keys.Down);
            Assert.Equal(1, list.SelectedIndex);
        }

        [Fact]
        public void ASetTopIndexIsTheFirstRowShownAndTapped()
        {
            var lb = NewMenu();
            // A 120 px height shows three 40 px rows, so with TopIndex 2 the visible rows are
            // items 2, 3 and 4, and a tap at y = 10 hits item 2.
            lb.Size = new Size(216, 120);
            lb.TopIndex = 2;
            using (var bmp = new Bitmap(lb.Width, lb.Height))
            using (var g = Graphics.FromImage(bmp)) lb.PaintTo(g);
            lb.Tap(50, 10);
            Assert.Equal(2, lb.SelectedIndex);

            // A 96 px height shows two 48 px rows; TopIndex 3 of five items leaves items 3 and 4
            // in view.
            var list = new MobileList { Size = new Size(240, 96), ItemHeight = 48 };
            for (int i = 0; i < 5; i++) list.Items.Add("Bin: " + i);
            list.TopIndex = 3;
            list.Tap(50, 10);
            Assert.True(list.Items[3].Checked);
        }

        // A bound list follows the rows of its source: one inserted, one deleted, and the source
        // emptied and filled again.
        [Theory]
        [InlineData(false)]
        [InlineData(true)]
        public void ABoundListFollowsRowsInsertedDeletedAndEmptied(bool menu)
        {
            using (var form = new Form())
            {
                var rows = new BindingList<string> { "A1", "C3", "D4" };
                MenuList lb = null;
                MobileList list = null;
                Control c = menu ? (Control)(lb = new MenuList()) : list = new MobileList { ItemHeight = 40 };
                c.Size = new Size(200, 80);
                form.Controls.Add(c);
                using (var bmp = new Bitmap(200, 80))
                using (var g = Graphics.FromImage(bmp))
                    if (menu) lb.PaintTo(g); else list.PaintTo(g);   // shown before it is bound
                // The control sits on the form, so it shares the form's BindingContext; the
                // Position set through form.BindingContext[rows] below is what the list's
                // selection must follow.
                if (menu) lb.DataSource = rows; else list.DataSource = rows;
                Func<string[]> texts = () => menu ? lb.Items.Cast<ListItemAdv>().Select(i => i.PrimaryText.Text).ToArray()
                                                  : list.Items.Cast<ListItemMobile>().Select(i => i.Text).ToArray();

                rows.Insert(1, "B2");
                Assert.Equal(new[] { "A1", "B2", "C3", "D4" }, texts());
                // After the insert, index 2 is C3, so removing it leaves A1, B2, D4.
                rows.RemoveAt(2);
                Assert.Equal(new[] { "A1", "B2", "D4" }, texts());

                while (rows.Count > 0) rows.RemoveAt(0);
                Assert.Empty(texts());
                rows.Add("E5");
                rows.Add("F6");
                // Moving the source's current position to its second row, F6, must move the list's
                // selection to index 1.
                form.BindingContext[rows].Position = 1;
                Assert.Equal(1, menu ? lb.SelectedIndex : list.SelectedIndex);
            }
        }

        [Fact]
        public void TappingASegmentSwitchesTheSelection()
        {
            // On this 240 px button with two segments, x 30 lies in the first (Yes) and x 200 in
            // the second (No).
            var seg = new Segments { Size = new Size(240, 25), Selectable = true };
            var yes = new SegmentedButtonItem { Text = "Yes" };
            var no = new SegmentedButtonItem { Text = "No" };
            seg.Add(yes);
            seg.Add(no);
            string log = "";
            yes.Selected += (s, e) => log += "yes+";
            yes.Unselected += (s, e) => log += "yes-";
            no.Selected += (s, e) => log += "no+";
            no.Click += (s, e) => log += "noClick";

            seg.Tap(30);
            seg.Tap(200);

            Assert.Equal(1, seg.SelectedIndex);
            // The old segment's Unselected fires before the new one's Selected, and Click comes
            // after Selected. Yes has no Click handler, so the first tap adds only yes+.
            Assert.Equal("yes+yes-no+noClick", log);
            Assert.True(no.Focused);
            Assert.False(yes.Focused);
        }

        [Fact]
        public void ADisabledSegmentIgnoresTaps()
        {
            var seg = new Segments { Size = new Size(240, 25), Selectable = true };
            var yes = new SegmentedButtonItem { Text = "Yes" };
            var no = new SegmentedButtonItem { Text = "No", Disabled = true };
            seg.Add(yes);
            seg.Add(no);
            bool clicked = false;
            no.Click += (s, e) => clicked = true;

            seg.Tap(200);

            // -1 means nothing was selected, so the tap on the disabled segment changed neither
            // the selection nor raised any event.
            Assert.Equal(-1, seg.SelectedIndex);
            Assert.False(clicked);
        }

        [Fact]
        public void ASegmentPressedAndReleasedOffTheButtonIsNotLeftHighlighted()
        {
            var seg = new Segments { Size = new Size(240, 25) };
            var cancel = new SegmentedButtonItem { Text = "Cancel" };
            var go = new SegmentedButtonItem { Text = "Continue" };
            seg.Add(cancel);
            seg.Add(go);
            bool clicked = false;
            cancel.Click += (s, e) => clicked = true;

            // Pressed at x 30 on Cancel and released at x 300, past the 240 px width, so the
            // release lands on no segment.
            seg.Drag(30, 300);

            Assert.False(clicked);
            Assert.False(cancel.Focused);
        }

        [Fact]
        public void TappingAMobileRowChecksItAndRaisesOnListItemClicked()
        {
            var list = new MobileList { Size = new Size(240, 200), ItemHeight = 48 };
            var first = list.Items.Add("Bin: A1");
            list.Items.Add("Bin: B2");
            object sender = null;
            list.OnListItemClicked += (s, e) => sender = s;

            // y = 60 lies in the second 48 px row (48 to 95), index 1; the handler's sender is
            // that item itself, not the list.
            list.Tap(50, 60);

            Assert.Same(list.Items[1], sender);
            Assert.True(list.Items[1].Checked);
            Assert.False(first.Checked);
        }

        [Fact]
        public void AMobileListSizedThroughSizeKeepsItsHeightWithoutTheScrollbar()
        {
            var list = new MobileList { Size = new Size(240, 200), ItemHeight = 48 };
            list.Items.Add("Bin: A1");
            list.ShowScrollbar = false;
            list.RefreshItems();
            // Hiding the scrollbar and refreshing must leave the height set through Size, 200,
            // unchanged.
            Assert.Equal(200, list.Height);
        }

        static ScanBox NewPartBox(Form form)
        {
            var box = new ScanBox();
            form.Controls.Add(box);
            var dt = new DataTable();
            dt.Columns.Add("PartNumber");
            dt.Rows.Add("ABC-1");
            dt.Rows.Add("XYZ-2");
            // DisplayMember and ValueMember are set before DataSource. The box is placed on the
            // form first, so the binding has a BindingContext.
            box.DisplayMember = "PartNumber";
            box.ValueMember = "PartNumber";
            box.DataSource = dt;
            return box;
        }

        [Fact]
        public void ScanningAnItemsTextSelectsIt()
        {
            using (var form = new Form())
            {
                var box = NewPartBox(form);
                // The scan is lowercase, yet it selects XYZ-2 and the box shows the item's own
                // text, so matching ignores case.
                box.Type("xyz-2\r");
                Assert.Equal("XYZ-2", box.Text);
                Assert.Equal(1, box.SelectedIndex);
                Assert.True(box.isValid);
                Assert.True(box.getwasScannedOrEnteredValidly);
            }
        }

        [Fact]
        public void ScanningACrossReferenceSelectsItsItemOnlyWithUseXrefs()
        {
            using (var form = new Form())
            {
                var box = NewPartBox(form);
                box.AddXref("ABC-1", "0123456");
                // Without UseXrefs the cross-reference matches nothing and the scan is invalid;
                // after UseXrefs is switched on, the same scan selects ABC-1.
                box.Type("0123456\r");
                Assert.False(box.isValid);

                box.UseXrefs = true;
                box.Type("0123456\r");
                Assert.True(box.isValid);
                Assert.Equal("ABC-1", box.Text);
            }
        }

        [Fact]
        public void AnUnknownScanIsInvalid()
        {
            using (var form = new Form())
            {
                var box = NewPartBox(form);
                box.SelectedIndex = 0;
                box.Type("nope\r");
                Assert.False(box.isValid);
                Assert.False(box.getwasScannedOrEnteredValidly);
                // After an unknown scan, the box still shows the item selected before it, ABC-1.
                Assert.Equal("ABC-1", box.Text);
            }
        }
    }
}
