/*
 * Provides a part lookup control: a text box, a picture button and a list bound to a table of
 * PartName/PartID rows that one of two static delegates returns. The first box constructed binds
 * those delegates to its own service object, and every later box calls the same delegates, so
 * replacing them affects all instances. A picture click, an invalid Enter and ManualEntry run a
 * lookup; a list selection copies the row's name into the text box, and Enter is accepted only
 * when the text equals the list's displayed entry. Focus handlers open and collapse the list, and
 * SetScanOnly switches to a text-only mode where keys are first checked by ScanInputOnly.Verify.
 */
using System;
using PartLookUpBox;
using System.Drawing;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;

namespace System.Windows.Forms
{
    public class PartLookupBox : System.Windows.Forms.Control
    {
        private PartLookUpBox.WELMETEC_Parts.parts oWS = null;

        /// <summary>
        /// Static: the program hands its part lists on here (Common.UpdateWS); a box binds them to
        /// its own service object only while none are set.
        /// </summary>
        public static ComplexFilteredPartNumberList delComplexFilteredPartNumberList = null;
        public static SimpleFilteredPartNumberList delSimpleFilteredPartNumberList = null;        
        /// <summary>
        /// When non-empty, this value routes lookups through the complex delegate as the second
        /// filter term.
        /// </summary>
        public string strFilter2 = "";
        private bool ScanOnly = false;
		/// <summary>
		/// When true, every lookup uses the complex delegate with a negated count.
		/// </summary>
		public bool bUseXrefs = false;

		internal System.Data.DataSet dsResult = null;
		internal int numResults;
		internal System.Windows.Forms.ListBox lstResult;
		internal System.Windows.Forms.TextBox txtPart;
		private System.Windows.Forms.PictureBox picPartLookup;

		private System.ComponentModel.Container components = null;

		public PartLookupBox()
		{
			oWS = WS.Parts();
			if (delComplexFilteredPartNumberList == null) delComplexFilteredPartNumberList = new ComplexFilteredPartNumberList(oWS.ComplexFilteredPartNumberList);
			if (delSimpleFilteredPartNumberList == null) delSimpleFilteredPartNumberList = new SimpleFilteredPartNumberList(oWS.SimpleFilteredPartNumberList);

			numResults = 10;

			InitializeComponent();

			lstResult.DisplayMember = "PartName";
			lstResult.ValueMember = "PartID";

			// Starts collapsed to the text box height, with the button image rendered before any
			// lookup.
			LoosingFocus();
			DrawLookup();

			// An initial lookup runs only if the control already has a site that is not in design
			// mode; otherwise the list stays empty until the first lookup.
			if (this.Site != null) {
				if (!this.Site.DesignMode)
					btnFilter_Click(null, null);
			}
		}

		/// <summary>
		/// Same setup as the parameterless constructor, with the cross-reference flag set before
		/// any lookup can run.
		/// </summary>
		public PartLookupBox(bool bUseXrefs)
		{
			this.bUseXrefs = bUseXrefs;

			oWS = WS.Parts();
			if (delComplexFilteredPartNumberList == null) delComplexFilteredPartNumberList = new ComplexFilteredPartNumberList(oWS.ComplexFilteredPartNumberList);
			if (delSimpleFilteredPartNumberList == null) delSimpleFilteredPartNumberList = new SimpleFilteredPartNumberList(oWS.SimpleFilteredPartNumberList);

			numResults = 10;

			InitializeComponent();

			lstResult.DisplayMember = "PartName";
			lstResult.ValueMember = "PartID";

			LoosingFocus();
			DrawLookup();

			if (this.Site != null) {
				if (!this.Site.DesignMode)
					btnFilter_Click(null, null);
			}
		}

		/// <summary>
		/// After this call, the focus handlers and arrow keys do nothing, and Enter is handled only
		/// for keys that ScanInputOnly.Verify accepts.
		/// </summary>
		public void SetScanOnly() 
		{
			ScanOnly = true;
			
			lstResult.Hide();
			picPartLookup.Hide();
		}

		/// <summary> 
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}

			base.Dispose( disposing );
		}

		protected override void OnResize(EventArgs e)
		{
			// Keeps the picture at the right edge and the list at full width directly under the
			// text box.
			this.txtPart.Width = this.Width - this.picPartLookup.Width;
			this.lstResult.Width = this.Width;
			this.lstResult.Top = this.txtPart.Height;
			this.picPartLookup.Left = this.txtPart.Width;
		
			base.OnResize(e);
		}
		
		public void RefreshData() 
		{		
			this.btnFilter_Click(null, null);

		}

		public bool Valid()
		{
			// The comparison is exact and case-sensitive, so "abc" typed against a selected "ABC"
			// is not valid.
			if (this.lstResult.Text == this.txtPart.Text) {
				return true;
			} else
				return false;
		}

		/// <summary>
		/// Subscribers attach straight to the list's event, so arrow-key moves raise it as well as
		/// mouse picks.
		/// </summary>
		public event EventHandler SelectedIndexChanged {
			add {
				lstResult.SelectedIndexChanged += value;
			}
			remove {
				lstResult.SelectedIndexChanged -= value;
			}
		}

		private void InitializeComponent()
		{
			ComponentResourceManager resources = new ComponentResourceManager(typeof (PartLookupBox));
			this.lstResult = new System.Windows.Forms.ListBox();
			this.txtPart = new System.Windows.Forms.TextBox();
			this.picPartLookup = new System.Windows.Forms.PictureBox();
			this.SuspendLayout();
			// 
			// lstResult
			// 
			this.lstResult.Location = new System.Drawing.Point(0, 22);
			this.lstResult.Name = "lstResult";
			this.lstResult.Size = new System.Drawing.Size(161, 100);
			this.lstResult.TabIndex = 0;
			this.lstResult.LostFocus += new System.EventHandler(this.lstResult_LostFocus);
			this.lstResult.SelectedIndexChanged += new System.EventHandler(this.lstResult_SelectedIndexChanged);
			this.lstResult.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.lstResult_KeyPress);
			this.lstResult.GotFocus += new System.EventHandler(this.lstResult_GotFocus);
			// 
			// txtPart
			// 
			this.txtPart.Location = new System.Drawing.Point(0, 0);
			this.txtPart.Name = "txtPart";
			this.txtPart.Size = new System.Drawing.Size(136, 21);
			this.txtPart.TabIndex = 1;
			this.txtPart.GotFocus += new System.EventHandler(this.txtPart_GotFocus);
			this.txtPart.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtPart_KeyDown);
			this.txtPart.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.txtPart_KeyPress);
			this.txtPart.LostFocus += new System.EventHandler(this.txtPart_LostFocus);
			// 
			// picPartLookup
			// 
			this.picPartLookup.Image = ((System.Drawing.Image) (resources.GetObject("picPartLookup.Image")));
			this.picPartLookup.Location = new System.Drawing.Point(136, 0);
			this.picPartLookup.Name = "picPartLookup";
			this.picPartLookup.Size = new System.Drawing.Size(25, 22);
			this.picPartLookup.Click += new System.EventHandler(this.btnFilter_Click);
			this.picPartLookup.GotFocus += new System.EventHandler(this.btnFilter_GotFocus);
			this.picPartLookup.LostFocus += new System.EventHandler(this.btnFilter_LostFocus);
			// 
			// PartLookupBox
			// 
			this.Controls.Add(this.lstResult);
			this.Controls.Add(this.txtPart);
			this.Controls.Add(this.picPartLookup);
			this.Size = new System.Drawing.Size(161, 122);
			this.GotFocus += new System.EventHandler(this.PartLookupBox_GotFocus);
			this.LostFocus += new System.EventHandler(this.PartLookupBox_LostFocus);
			this.ResumeLayout(false);
		}
        #region Public Functions
		/// <summary>
		/// Puts s in the text box and runs a lookup for it without validating it.
		/// </summary>
		public void ManualEntry(string s)
		{
			this.txtPart.Text = s;
			btnFilter_Click(null, null);
		}
        #endregion

        #region Public Properties
		public override string Text
		{
			get {
				return this.txtPart.Text;
			}
			set {
				this.txtPart.Text = value;
			}
		}

		public object SelectedItem
		{
			get {
				return this.lstResult.SelectedItem;
			}
			set {
				this.lstResult.SelectedItem = value;
			}
		}

		public object SelectedValue
		{
			get {
				return this.lstResult.SelectedValue;
			}
			set {
				this.lstResult.SelectedValue = value;
			}
		}

		public int NumResults 
		{
			get {
				return this.numResults;
			}
			set {
				// Zero falls back to 10 and a negative count is made positive, so -5 stores 5;
				// btnFilter_Click may negate it again when cross-references are on.
				if (value == 0)
					this.numResults = 10;
				else
					this.numResults = Math.Abs(value);
			}
		}
        #endregion

        #region Events
		protected void btnFilter_Click(System.Object sender, System.EventArgs e) 
		{
			//set up the filtered list

			if (oWS != null) 
			{
                // With cross-references the complex list gets the count negated (10 becomes -10);
                // otherwise a non-empty strFilter2 selects the complex list with the plain count,
                // and an empty one selects the simple list. Without a service object nothing is
                // bound.
                if ( bUseXrefs )
                    dsResult = delComplexFilteredPartNumberList(this.txtPart.Text, strFilter2, -this.numResults);
                else
                {
                    if (strFilter2 != "")						
                        dsResult = delComplexFilteredPartNumberList(this.txtPart.Text, strFilter2, this.numResults);
                    else
                        dsResult = delSimpleFilteredPartNumberList(this.txtPart.Text, this.numResults);
                }
                this.lstResult.DataSource = dsResult.Tables[0];
			}
		}

		/// <summary>
		/// Runs on mouse picks and on arrow-key moves from txtPart_KeyDown, which keeps the text
		/// equal to the highlighted name so that Valid can succeed.
		/// </summary>
		private void lstResult_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			this.txtPart.Text = this.lstResult.Text;			
		}

		private void PartLookupBox_LostFocus(object sender, EventArgs e)
		{	
			this.LoosingFocus();
		}

		private void txtPart_LostFocus(object sender, EventArgs e)
		{	
			this.LoosingFocus();
		}

		private void lstResult_LostFocus(object sender, EventArgs e)
		{
			this.LoosingFocus();
		}

		private void btnFilter_LostFocus(object sender, EventArgs e)
		{
			this.LoosingFocus();
		}

		private void PartLookupBox_GotFocus(object sender, EventArgs e)
		{	
			this.GettingFocus();
			this.txtPart.Focus();
		}

		private void txtPart_GotFocus(object sender, EventArgs e)
		{	
			this.txtPart.SelectAll();
			this.GettingFocus();
		}

		private void lstResult_GotFocus(object sender, EventArgs e)
		{
			this.GettingFocus();
		}

		private void btnFilter_GotFocus(object sender, EventArgs e)
		{
			this.GettingFocus();
		}

		private void lstResult_Click(object sender, EventArgs e)
		{
			this.LoosingFocus();
		}
        #endregion

        #region Private Helpers
		private void LoosingFocus()
		{
			// Scan-only mode never changes the size. Otherwise the list stays open while any child
			// still has focus.
			if (ScanOnly) {
				return;
			}

			if (this.lstResult.Focused || this.txtPart.Focused || this.picPartLookup.Focused)
			{
				return;
			}
			
			this.Height = this.txtPart.Height;
			this.lstResult.Visible = false;
		
		}

		private void GettingFocus()
		{
			if (ScanOnly) {
				return;
			}

			this.lstResult.Visible = true;
			this.Height = this.txtPart.Height + this.lstResult.Height;			
		}

		/// <summary>
		/// Unlike LoosingFocus and GettingFocus, these two ignore both the focus state and
		/// ScanOnly.
		/// </summary>
		private void MakeSmaller() 
		{
			this.Height = this.txtPart.Height;
			this.lstResult.Visible = false;
		}

		private void MakeBigger() 
		{
			this.lstResult.Visible = true;
			this.Height = this.txtPart.Height + this.lstResult.Height;
		}

		private void txtPart_KeyPress(object sender, KeyPressEventArgs e)
		{
			// In scan-only mode, a key is processed only when ScanInputOnly.Verify accepts it; if
			// it does not, Handled is left as it was.
			if (ScanOnly) {
				if (CustomObjects.ScanInputOnly.Verify(txtPart, e)) {
					if (e.KeyChar == '\r') {
						if (this.Valid()) {
							OnKeyPress(e);

							// the user seems to know what they want, so shrink down the box
							MakeSmaller();
							e.Handled = true;
						} else {
							this.btnFilter_Click(null, null);

							if (this.Valid()) {
								OnKeyPress(e);
								// the user seems to know what they want, so shrink down the box
								MakeSmaller();
								e.Handled = true;
							} else
								e.Handled = false;
						}
					} else 
						e.Handled = false;
				}
					
				return;
			}

			
			// A valid entry is accepted at once; otherwise the lookup reruns and the text is
			// tested again against the rebound list. Either acceptance raises this control's
			// KeyPress and collapses the list.
			if (e.KeyChar == '\r') {
				if (this.Valid()) {
					OnKeyPress(e);

					// the user seems to know what they want, so shrink down the box
					MakeSmaller();
					e.Handled = true;
				} else {
					this.btnFilter_Click(null, null);

					if (this.Valid()) {
						OnKeyPress(e);
						// the user seems to know what they want, so shrink down the box
						MakeSmaller();
						e.Handled = true;
					} else
						e.Handled = false;
				}
			} else 
				e.Handled = false;
		}

		private void txtPart_KeyDown(object sender, KeyEventArgs e)
		{
			if (ScanOnly) 
				return;

			try 
			{
				switch (e.KeyCode) 
				{
					// Down from -1 goes to row 0 and stops at the last row; Up stops at row 0. The
					// index change then copies the row's name into the text box.
					case Keys.Down :
						if ((this.lstResult.Items.Count > 0) && (this.lstResult.SelectedIndex + 1 < this.lstResult.Items.Count)) 
							this.lstResult.SelectedIndex++;
						break;
						
					case Keys.Up :
						if ((this.lstResult.Items.Count > 0) && (this.lstResult.SelectedIndex > 0)) 
							this.lstResult.SelectedIndex--;
						break;
				}
			} catch (Exception) {
			}			
		}

		public void DrawLookup()
		{
			ComponentResourceManager resources = new ComponentResourceManager (typeof (PartLookupBox));
			Image img = ((System.Drawing.Image)(resources.GetObject("picPartLookup.Image")));			
			
			// Create the button image
			if (img != null) 
			{
				// The resource image is re-rendered as a flat button; the bitmap is one pixel
				// larger than WidthFull and HeightFull, so the right and bottom border lines at 22
				// fall inside it.
				Bitmap bm = new Bitmap(img);

				if (bm != null) 
				{
					System.Drawing.Imaging.ImageAttributes ia = new System.Drawing.Imaging.ImageAttributes();
					
					// The background of the image is white, so treat white as transparent
					ia.SetColorKey(Color.White, Color.White);
										
					// Size of the full button
					int WidthFull = 22;
					int HeightFull = 22;
				
					// To modify, must be this cutting size or the image below will be croped!
					int WidthImg = 16;
					int HeightImg = 16;
				
					// Position of the image
					int xImg = 3;
					int yImg = 3;
				
					// Render the button off-screen
					Bitmap bOut = new Bitmap((WidthFull + 1), (HeightFull + 1));
					Graphics grOut = Graphics.FromImage(bOut);					
					SolidBrush brush = new SolidBrush(SystemColors.Control);
					Pen pen = new Pen(Color.Black);
				
					// Fill background
					grOut.FillRectangle(brush, 0, 0, WidthFull, HeightFull);
				
					// Draw borders
					grOut.DrawLine(pen, 0, 0, WidthFull, 0);
					grOut.DrawLine(pen, 0, 0, 0, HeightFull);
					grOut.DrawLine(pen, WidthFull, 0, WidthFull, HeightFull);
					grOut.DrawLine(pen, 0, HeightFull, WidthFull, HeightFull);				
				
					// Calculate our destination rectange
					Rectangle rct = new Rectangle(xImg, yImg, WidthFull - 2 * xImg, HeightFull - 2 * yImg);
				
					// Draw our image				
					grOut.DrawImage(bm, rct, 0, 0, WidthImg, HeightImg, GraphicsUnit.Pixel, ia);
					grOut.Dispose();
					brush.Dispose();
					pen.Dispose();
					ia.Dispose();
					bm.Dispose();
				
					bm = bOut;

					// The picture box gets its own copy, so bOut can be disposed right after.
					picPartLookup.Image = new Bitmap(bm);
					bOut.Dispose();
				}
			}
		}		

		private void lstResult_KeyPress(object sender, KeyPressEventArgs e)
		{
			if (ScanOnly) 
				return;

			// Enter in the list follows the same accept-or-relookup steps as in the text box.
			if (e.KeyChar == '\r') 
			{
				if (this.Valid())
				{
					OnKeyPress(e);

					// the user seems to know what they want, so shrink down the box
					MakeSmaller();
					e.Handled = true;
				}
				else 
				{
					this.btnFilter_Click(null, null);

					if (this.Valid())
					{
						// the user seems to know what they want, so shrink down the box
						OnKeyPress(e);
						MakeSmaller();
						e.Handled = true;
					} 
					else
						e.Handled = false;
				}
			} 
			else 
				e.Handled = false;
				
		}

		/// <summary>
		/// Sets the text and simulates Enter, so the value is checked, looked up if needed and the
		/// list collapsed; in scan-only mode only the text is set.
		/// </summary>
		public void SetPartLookupBoxValue(string PartName)
		{
			this.txtPart.Text = PartName;
			if (!ScanOnly) 
				this.txtPart_KeyPress(null, new System.Windows.Forms.KeyPressEventArgs('\r'));
		}
        #endregion
	}
}
