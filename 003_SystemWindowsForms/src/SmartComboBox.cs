/*
 * Adds a keyboard-entry or scanner-entry combo box to the Windows Forms namespace. Keystrokes are
 * collected into a private buffer, and Enter resolves the buffer against an index of item display
 * texts and then, optionally, a cross-reference table. The control then selects the matching text,
 * reports the outcome in a small label on the parent, and moves focus onward. The items index is
 * rebuilt whenever the items or DisplayMember change, and that rebuild discards any
 * cross-references added earlier. A second control draws text without painting its own background.
 */
using System;
using System.Windows.Forms;
using System.Collections;
using System.Data;

namespace System.Windows.Forms {
    /// <summary>
    /// Picks the label colour in DrawXRefMessage: black, LawnGreen or red.
    /// </summary>
    public enum MessageColor {
        Good_GREEN = 1,
        Bad_RED = 2,
        Normal_BLACK = 3
    }

    public class SmartComboBox : ComboBox {
        /// <summary>
        /// Control that receives focus after a successful or empty Enter; if it is null, focus
        /// stays here.
        /// </summary>
        public Control ctlFocusNext;
        /// <summary>
        /// Characters typed since the last Enter or loss of focus, kept apart from the combo's own
        /// Text.
        /// </summary>
        private string typedText;
        private bool bXref;
        /// <summary>
        /// Maps upper-cased, trimmed display text to the original display text.
        /// </summary>
        private Hashtable htText;
        /// <summary>
        /// Maps upper-cased, trimmed cross-reference codes to the display text they select.
        /// </summary>
        private Hashtable htXref;
        private System.Windows.Forms.Label lbl;
        private string strMessage;
        private MessageColor mcMessage;
        /// <summary>
        /// True only after Enter on a non-empty buffer that matched nothing yet; a failed match
        /// sets it back to false.
        /// </summary>
        bool wasScannedOrEnteredValidly;
        /// <summary>
        /// False after any control key other than Backspace, such as Enter, so OnLostFocus then
        /// keeps the last message on screen.
        /// </summary>
        private bool bLastKeyPressText = true;

        public SmartComboBox() {
            typedText = "";
            wasScannedOrEnteredValidly = false;
            this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.SmartComboBox_KeyPress);
            this.LostFocus += new EventHandler(this.SmartComboBox_LostFocus);
            this.isValid = true;
        }

        bool bValid;

        public bool isValid {
            get { return bValid; }
            set { bValid = value; }
        }

        public bool UseXrefs {
            get { return bXref; }
            set { bXref = value; }
        }

        public string strTypeText {
            get { return typedText; }
        }

        public bool getwasScannedOrEnteredValidly {
            get { return wasScannedOrEnteredValidly; }
        }

        public void SetMessage(string msg, MessageColor col) {
            strMessage = msg;
            mcMessage = col;
            DrawXRefMessage();
        }

        protected override void OnLostFocus(EventArgs e) {
            if (bLastKeyPressText) {
                // After an Enter that failed with "Invalid Scan", this flag is false, so the red
                // message outlives the loss of focus.
                SetMessage(null, MessageColor.Good_GREEN);
            }

            typedText = "";
            base.OnLostFocus(e);
        }

        protected override void OnResize(EventArgs e) {
            base.OnResize(e);
            if (lbl != null) {
                // Keeps the message label just above the combo's top edge when the combo's size
                // changes.
                lbl.Location = new System.Drawing.Point(this.Left + 2, this.Top - 5);
                lbl.Size = new System.Drawing.Size(this.Width - 24, 10);
            }
        }

        protected override void SetItemsCore(System.Collections.IList items) {
            base.SetItemsCore(items);
            IndexItems();
        }

        // A list bound before its DisplayMember is set is indexed again by display text.
        protected override void OnDisplayMemberChanged(EventArgs e) {
            base.OnDisplayMemberChanged(e);
            IndexItems();
        }

        /// <summary>
        /// Only DataRowView items are indexed; items of other types are skipped. For example,
        /// display text "Widget A " is stored under key "WIDGET A". Clearing htXref here means any
        /// AddXref calls must come after the items are set.
        /// </summary>
        private void IndexItems() {
            htXref = null;
            htText = new Hashtable(Items.Count);
            foreach (var item in Items) {
                string strType = item.GetType().Name;
                switch (strType) {
                    case "DataRowView":
                        DataRowView drv = (DataRowView)item;
                        htText[GetItemText(drv).ToUpper().Trim()] = GetItemText(drv);
                        break;
                    default:
                        break;
                }
            }
        }

        protected override void OnEnabledChanged(EventArgs e) {
            base.OnEnabledChanged(e);
            this.Refresh();
        }


        public void AddXref(string textKey, string xref) {
            if (htXref == null) {
                // Capacity is four times the item count, sized before the first entry; a repeated
                // xref overwrites its earlier target.
                htXref = new Hashtable(Items.Count*4);
            }
            htXref[xref.ToUpper().Trim()] = textKey;
        }

        protected override void SetItemCore(int index, object value) {
            base.SetItemCore(index, value);
        }

        // Event triggered on each keypress till end of line
        private void SmartComboBox_KeyPress(object sender, System.Windows.Forms.KeyPressEventArgs e) {
            // Reset on every key, so only the latest Enter decides validity.
            isValid = true; // assume happiness

            bLastKeyPressText = false;
            if (!char.IsControl(e.KeyChar)) { // Non-Control Characters
                bLastKeyPressText = true;
                typedText += e.KeyChar;
                // For example, typing "ab" shows ">AB<" in black.
                SetMessage(">" + typedText.ToUpper() + "<", MessageColor.Normal_BLACK);
            } else if (e.KeyChar == 8) { // Backspace
                bLastKeyPressText = true;
                if (typedText.Length == 0) { // Nothing to delete
                    return;
                }

                // A Backspace on an empty buffer returns before this point and leaves the message
                // unchanged.
                typedText = typedText.Substring(0, typedText.Length - 1);
                SetMessage(">" + typedText.ToUpper() + "<", MessageColor.Normal_BLACK);
            } else if (e.KeyChar == 13) { // Carriage Return
                string strCompare = typedText;
                typedText = "";
                SetMessage(null, MessageColor.Good_GREEN);
                // An empty Enter only advances focus; the selection stays as it is.
                if (strCompare == "") {
                    wasScannedOrEnteredValidly = false;
                    if (ctlFocusNext != null) {
                        try {
                            e.Handled = true;
                            ctlFocusNext.Focus();
                        } catch (Exception) {
                        }
                    }
                    return;
                }

                wasScannedOrEnteredValidly = true;
                // Display text wins over an xref with the same normalized key.
                if (htText != null && htText.ContainsKey(strCompare.ToUpper().Trim())) { // trying a match against what the user has typed
                    // Assigns the stored original-case text, so "widget a" selects "Widget A ".
                    this.Text = htText[strCompare.ToUpper().Trim()].ToString();
                    SetMessage(null, MessageColor.Good_GREEN);
                    if (ctlFocusNext != null) {
                        try {
                            e.Handled = true;
                            ctlFocusNext.Focus();
                        } catch (Exception) {
                        }
                    }

                    return;
                } else { // No match on the item text - look via XRefs
                    // Xrefs are consulted only when UseXrefs is true and at least one AddXref has
                    // run since the last reindex.
                    if (bXref && htXref != null && htXref.ContainsKey(strCompare.ToUpper().Trim())) { // trying a match against all known xrefs
                        this.Text = (string)htXref[strCompare.ToUpper().Trim()];
                        SetMessage("XREF " + strCompare.ToUpper(), MessageColor.Good_GREEN);
                        // Focus advances only if Text reads back equal to the xref target,
                        // ignoring case.
                        if (this.Text.ToUpper() == ((string)htXref[strCompare.ToUpper().Trim()]).ToUpper()) {
                            if (ctlFocusNext != null) {
                                try {
                                    ctlFocusNext.Focus();
                                    e.Handled = true;
                                } catch (Exception) {
                                }
                            }
                        }

                        return;
                    } else { // Nothing found on the text or on the Xrefs
                        SetMessage("Invalid Scan", MessageColor.Bad_RED);
                        wasScannedOrEnteredValidly = false;
                        // Leaves focus here so the user can rescan.
                        e.Handled = true; // don't print the CR
                        isValid = false;
                    }
                }
            }
        }

        private void SmartComboBox_LostFocus(object sender, EventArgs e) {
            typedText = ""; // initialize
            this.Refresh();
        }

        /// <summary>
        /// Creates the label on the parent on first use; without a parent, it returns and shows
        /// nothing. A null or empty message hides the label instead of clearing it.
        /// </summary>
        private void DrawXRefMessage() {
            if (lbl == null) {
                if (this.Parent == null) {
                    return;
                }
                lbl = new Label();
                lbl.Font = new System.Drawing.Font("Tahoma", 7F, System.Drawing.FontStyle.Regular);
                lbl.Location = new System.Drawing.Point(this.Left + 2, this.Top - 5);
                lbl.Size = new System.Drawing.Size(this.Width - 24, 10);
                this.Parent.Controls.Add(lbl);
                lbl.BringToFront();
            }

            if (strMessage == null || strMessage == "") {
                lbl.Visible = false;
                return;
            }
            lbl.Text = strMessage;
            switch (mcMessage) {
                case MessageColor.Normal_BLACK:
                    lbl.ForeColor = System.Drawing.Color.Black;
                    break;
                case MessageColor.Good_GREEN:
                    lbl.ForeColor = System.Drawing.Color.LawnGreen;
                    break;
                case MessageColor.Bad_RED:
                    lbl.ForeColor = System.Drawing.Color.Red;
                    break;
            }
            lbl.Visible = true;
        }

        private void SmartComboBox_TextChanged(object sender, EventArgs e) {
            DrawXRefMessage();
        }

        // Call this function for non-display text and xref verification. 
        // Returns True if valid, False if not valid.
        public bool VerifyScan(string scan) {
            // Lookup is case- and space-insensitive, but the stored text must equal the current
            // Text exactly. For example, with Text "Widget", the scan " widget " passes.
            if ((htText != null && htText.ContainsKey(scan.ToUpper().Trim())) && ((string)htText[scan.ToUpper().Trim()] == this.Text)) {
                return true;
            }

            if (bXref && htXref != null && htXref.ContainsKey(scan.ToUpper().Trim()) && (string)htXref[scan.ToUpper().Trim()] == this.Text) {
                return true;
            }

            // Last resort: String.Compare with the current culture, case-sensitive, against the
            // raw scan.
            if (String.Compare(this.Text, scan) == 0) {
                return true;
            }

            return false;
        }


        /// <summary>
        /// Runs the Enter path on the given value as if it were scanned, including messages,
        /// validity flags and the focus move.
        /// </summary>
        public void SetSmartComboBoxValue(string value) {
            typedText = value;
            SmartComboBox_KeyPress(null, new KeyPressEventArgs((char)13));
        }
    }

    // Transparent label puts any label of any color over 
    // any graphic including shading with no transparent background
    // thus allowing greater customization of the display
    public class TransparentLabel : Control {
        /// <summary>
        /// Toggled on each paint, so paints alternate between refreshing the parent and drawing the
        /// text.
        /// </summary>
        protected bool bPaintOnce;

        /// <summary>
        /// Left empty so that no background is painted and whatever lies behind shows through.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e) {
        }

        protected override void OnPaint(PaintEventArgs e) {
            if (!bPaintOnce) /* Trick to force redraw of background */ {
                bPaintOnce = true;

                // Hides the label and repaints the parent's area under it, then shows it again,
                // which leads to the next paint drawing the text.
                this.Visible = false;
                this.Parent.Invalidate(this.Bounds);
                this.Parent.Refresh();
                this.Parent.Update();
                this.Visible = true;
            } else {
                bPaintOnce = false;

                System.Drawing.Graphics gPaint = e.Graphics;
                System.Drawing.SolidBrush b = new System.Drawing.SolidBrush(this.ForeColor);
                // Text is drawn at a 1-pixel offset in ForeColor, and the brush is disposed right
                // after use.
                gPaint.DrawString(this.Text, this.Font, b, 1, 1);
                b.Dispose();
            }
        }
    }
}
