/*
 * Provides a text box with a suggestion list that asks a pluggable lookup strategy for matches,
 * plus a SOAP client base class that keeps a session cookie and can send Basic credentials up
 * front. LookupMethod wraps three abstract hooks with per-instance caches keyed by lower-cased,
 * right-trimmed text, so a repeated prefix or selection is answered without calling the hooks
 * again. GenericLookupBox drives that strategy: the filter button, focus arriving on the button
 * and an invalid Enter run a lookup and bind the results to the list. Arrow keys and list picks
 * copy an entry back into the text box. The control grows to show the list when it gains focus and
 * collapses when focus leaves all three child controls or Enter accepts a valid entry.
 */
using System;
using System.Windows.Forms;
using System.Drawing;
using System.Collections;
using System.Data;
using System.Text;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using System.Drawing.Imaging;
using Microsoft.VisualBasic;
using CustomObjects;

namespace PartLookUpBox 
{	
	/// <summary>
	/// Subclasses supply the lookup, the value fetch and the validity test; this base class adds
	/// only caching, and each instance keeps its two caches for its whole lifetime with no
	/// eviction.
	/// </summary>
	public abstract class LookupMethod 
	{
		private Hashtable cachedLookups = new Hashtable();
		/// <summary>
		/// A null from ValueInternal is cached as well, because Contains tests only the key.
		/// </summary>
		private Hashtable cachedValues = new Hashtable();
		
		protected abstract string[] LookupInternal(string prefix, int numb);
        protected abstract object ValueInternal(string selection);
        protected abstract bool ValidValue(object value);

		public string[] Lookup(string prefix, int numb) 
		{
			// The key is cleaned but the hook receives the raw prefix, and numb is not part of the
			// key: after "ABC " was looked up with 10, a call for "abc" with 20 returns the cached
			// 10-entry array.
			string key = CleanInput(prefix);
			if (cachedLookups.Contains(key)) {
				return (string[])cachedLookups[key];
			} else {
				string[] tempVal = LookupInternal(prefix,numb);
				cachedLookups[key] = tempVal;
				return tempVal;
			}
		}
		public object Value(string selection) 
		{
			// As in Lookup, "Part1" and "part1  " share the key "part1", so the value is fetched
			// once.
			string key = CleanInput(selection);
			if (cachedValues.Contains(key)) {
				return cachedValues[key];
			} else {
				object tempVal = ValueInternal(selection);
				cachedValues[key] = tempVal;
				return tempVal;
			}
		}

		public bool Valid(string selection)
		{
			// A cached value is tested first. Otherwise, a selection that matches any entry of any
			// earlier lookup result counts as valid without ValidValue being consulted. Only when
			// neither case hits is the value fetched, and cached, through Value and then tested.
			string checkKey = CleanInput(selection);
			if (cachedValues.ContainsKey(checkKey)) {
				return ValidValue(cachedValues[checkKey]);
			} else {
				foreach(string key in cachedLookups.Keys)
				{
					string[] check = (string[])cachedLookups[key];
					foreach(string test in check) 
						if (CleanInput(test) == checkKey) 
							return true;
				}
				return ValidValue(Value(selection));
			}
		}
		/// <summary>
		/// TrimEnd with an empty array strips trailing white space; a null input throws here, so
		/// every public entry point needs a non-null string.
		/// </summary>
		protected virtual string CleanInput(string val)
		{
			return val.ToLower().TrimEnd(new char[0]);
		}				
	}

	public class GenericLookupBox : Control
	{
		#region We Own These
		/// <summary>
		/// Set while the list is rebound so the index changes that rebinding raises are not copied
		/// into the text box.
		/// </summary>
		bool ignoreListChange = false;		
		Control nextControl;
		LookupMethod method;
		
		protected int numResults;
		
		internal CustomListBox lstResult;
		internal Button btnFilter;
		internal TextBox txtPart;		
		#endregion

		private int _selectionStart = -1;
		private int _selectionLength = -1;

		public GenericLookupBox(LookupMethod method)
		{
			this.method = method;

			this.numResults = 10;

			InitializeComponent();
			System.Drawing.Font fnt = new System.Drawing.Font("Tahoma",7,FontStyle.Regular);
			lstResult.Font = fnt;
		}
		protected override void OnResize(EventArgs e)
		{
			this.txtPart.Width = this.Width - this.btnFilter.Width;
			this.lstResult.Width = this.Width;
			this.lstResult.Top = this.txtPart.Height;
			this.btnFilter.Left = this.txtPart.Width;
		
			base.OnResize(e);
		}

		/// <summary>
		/// Hides the base Size so any height assigned through this property becomes the text box
		/// height; the expanded height is set through Height in MakeBigger instead.
		/// </summary>
		public new Size Size 
		{
			get {
				return base.Size;
			}
			set {
				value.Height = txtPart.Height;
				base.Size = value;
			}
		}
		
		public void RefreshData() 
		{		
			this.btnFilter_Click(null, null);
		}
		public bool Valid()
		{
			return method.Valid(txtPart.Text);
		}
		public void Clear() 
		{
			txtPart.Text = "";
			lstResult.DataSource = null;
			lstResult.Items.Clear();
		}
		public override string Text
		{
			get {
				return this.txtPart.Text;
			}
			set {
				this.txtPart.Text = value;
			}
		}					
		public Object Value 
		{
			get 
			{
				return method.Value(txtPart.Text);
			}
		}
		public Control NextControl 
		{
			get {
				return nextControl;
			}
			set {
				nextControl = value;
			}
		}
		#region Private Helpers

		private void InitializeComponent()
		{
			lstResult = new CustomListBox();			
			btnFilter = new Button();
			txtPart = new TextBox();

			lstResult.Location = new Point(0, 22);
			lstResult.Size = new Size(161, 100);
			btnFilter.Location = new Point(136, 0);
			btnFilter.Size = new Size(25, 22);
			btnFilter.Text = "...";
			txtPart.Location = new Point(0, 0);
			txtPart.Size = new Size(136, 22);
			txtPart.Text = "";

			Controls.Add(this.lstResult);
			Controls.Add(this.txtPart);
			Controls.Add(this.btnFilter);
			Size = new Size(161, 22);
			btnFilter.Click += new EventHandler(btnFilter_Click);
			btnFilter.GotFocus += new EventHandler(All_GotFocus);
			btnFilter.LostFocus += new EventHandler(All_LostFocus);
			lstResult.GotFocus += new EventHandler(All_GotFocus);
			lstResult.LostFocus += new EventHandler(All_LostFocus);
			lstResult.SelectedIndexChanged += new EventHandler(lstResult_SelectedIndexChanged);
			txtPart.GotFocus += new EventHandler(All_GotFocus);
			txtPart.LostFocus += new EventHandler(All_LostFocus);
			txtPart.KeyPress += new KeyPressEventHandler(txtPart_KeyPress);
			LostFocus += new EventHandler(All_LostFocus);
			GotFocus += new EventHandler(All_GotFocus);
			txtPart.KeyDown += new KeyEventHandler(txtPart_KeyDown);
		}
		
		/// <summary>
		/// The text is right-trimmed and upper-cased before the lookup, so "ab " asks for "AB". Any
		/// exception from the strategy is shown in a message box instead of propagating, and
		/// finally clears the guard even then.
		/// </summary>
		private void btnFilter_Click(System.Object sender, System.EventArgs e) 
		{
			try 
			{
				ignoreListChange = true;
				lstResult.SelectedIndex = -1;
				lstResult.DataSource = method.Lookup(txtPart.Text.TrimEnd(new char[0]).ToUpper(),numResults);
				lstResult.SelectedIndex = -1;
				ignoreListChange = false;
			}
			catch (Exception exc)
			{
				MessageBox.Show(exc.ToString());
			}
			finally
			{
				ignoreListChange = false;
			}
		}

		private void All_GotFocus(object sender, EventArgs e)
		{
			// While the list holds the mouse capture or reports focus, the handler leaves focus
			// alone so a click on an entry can complete.
			if (this.lstResult.Capture)
			{				
				return;
			}
			if (this.lstResult.HasFocus) 
				return;
			
			// Focus arriving on the button or on the control itself is moved into the text box,
			// and arriving on the button also runs a lookup before the list opens.
			if (sender != this.txtPart) {
				this.txtPart.Focus();
				this.txtPart.SelectAll();
			}
			if (sender == this.btnFilter)
			{
				btnFilter_Click(null, null);
			}
			this.GettingFocus();
		}
		private void All_LostFocus(object sender, EventArgs e)
		{
			this.LoosingFocus();
		}
		#endregion

		private void txtPart_KeyPress(object sender, KeyPressEventArgs e)
		{
			// Enter on a valid entry raises this control's KeyPress, collapses the list and moves
			// to NextControl when one is set; an invalid entry refreshes the suggestions instead.
			if (e.KeyChar == '\r') 
			{
				if (this.Valid())
				{
					OnKeyPress(e);
					MakeSmaller();
					e.Handled = true;					
					if (nextControl != null) 
						nextControl.Focus();
				}
				else 
				{
					this.btnFilter_Click(null, null);
					e.Handled = true;
				}
			} 
			else 
				e.Handled = false;
		}

		private void txtPart_KeyDown(object sender, KeyEventArgs e)
		{
			try 
			{
				switch (e.KeyCode) 
				{
					case Keys.Down :
						// Down from no selection (-1) moves to row 0 and stops at the last row.
						if ((this.lstResult.Items.Count > 0) && (this.lstResult.SelectedIndex + 1 < this.lstResult.Items.Count))
						{
							_selectionStart = txtPart.SelectionStart;
							_selectionLength = txtPart.SelectionLength;
							// Marks the coming change as navigation so
							// lstResult_SelectedIndexChanged keeps the highlighted row.
							lstResult.NextIndexChangeIsNav();
							lstResult.SelectedIndex++;							
						}


						break;
						
					case Keys.Up :
						// Up stops at row 0 and never goes back to -1.
						if ((this.lstResult.Items.Count > 0) && (this.lstResult.SelectedIndex > 0)) 
						{
							_selectionStart = txtPart.SelectionStart;
							_selectionLength = txtPart.SelectionLength;
							lstResult.NextIndexChangeIsNav();
							lstResult.SelectedIndex--;													
						}


						break;
				}
			} catch (Exception) 
			{
			}			
		}

		private void lstResult_SelectedIndexChanged(object sender, System.EventArgs e) 
		{
			if (ignoreListChange)
				return;
			
			txtPart.Text = lstResult.Text;
			// Only a change marked by NextIndexChangeIsNav keeps its selection; any other change,
			// such as a mouse pick, clears it after the text is copied.
			if (!lstResult.IsNav())
				lstResult.SelectedIndex = -1;

			txtPart.Focus();
		}
		private void LoosingFocus()
		{
			// Moving focus between the children raises LostFocus on the one left, so the list
			// collapses only once none of them holds focus.
			if (this.lstResult.Focused || this.txtPart.Focused || this.btnFilter.Focused)
			{
				return;
			}
			this.MakeSmaller();
		}

		private void GettingFocus()
		{
			this.MakeBigger();
		}

		private void MakeSmaller() 
		{
			this.Height = this.txtPart.Height;
			this.lstResult.Visible = false;
		}

		private void MakeBigger() 
		{
			this.BringToFront();
			this.lstResult.Visible = true;
			this.Height = this.txtPart.Height + this.lstResult.Height;
		}

		/// <summary>
		/// The caches belong to the LookupMethod instance, so the new strategy starts with its own
		/// caches.
		/// </summary>
		public void ReplaceMethod(LookupMethod method) 
		{
			this.method = method;
			this.Clear();
		}

	}

	public class SoapCookieHttpClientProtocol : System.Web.Services.Protocols.SoapHttpClientProtocol 
	{
		private const string REQUESTHEADER_SESSIONCOOKIE = "Cookie";
		private const string RESPONSEHEADER_SESSIONCOOKIE = "Set-Cookie";
		protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request) 
		{
			try 
			{
				// Assumes an HTTP transport; the cookie is recorded before the response goes back
				// to the proxy.
				System.Net.HttpWebResponse response =(System.Net.HttpWebResponse)base.GetWebResponse(request);
				ProcessResponse(response);
				return response;
			}
			catch (System.Exception ex) 
			{
				// Errors are shown in a message box and then passed on to the caller.
				Interaction.MsgBox(ex.Message,Constants.vbCritical, "Error");
				throw;
			}
		}
		protected override System.Net.WebRequest GetWebRequest(Uri uri) 
		{
			System.Net.HttpWebRequest request = null;
			request = (System.Net.HttpWebRequest)base.GetWebRequest(uri);
			//Also add basic authentication if requires
			if (this.PreAuthenticate == true)
			{
				// The header is built here instead of after a challenge: user "u" with password
				// "p" becomes "Basic " plus Base64 of the UTF-8 bytes of "u:p". A missing Basic
				// credential aborts the request.
				System.Net.NetworkCredential nc = Credentials.GetCredential(uri, "Basic");
				if (!(nc == null))
				{
					byte[] toEncode = new System.Text.UTF8Encoding().GetBytes(nc.UserName + ":" + nc.Password);
					request.Headers["Authorization"] = "Basic " + Convert.ToBase64String(toEncode);
				}
				else
				{
					throw new System.ApplicationException("No network credentials");
				}
			}
			return request;
		}
		private void ProcessResponse(System.Net.HttpWebResponse response) 
		{
			if (response.Headers.Get(RESPONSEHEADER_SESSIONCOOKIE) == null)
			{
				return;
			}
			else 
			{
				DateTime RequestTime = DateTime.Now;
				//Time on client might be off, better use the time from the port server, if there is any
				if (response.Headers.Get("Date") != null)
				{
					try 
					{
						// An unparseable Date header is ignored, and the local time is kept.
						RequestTime = DateTime.Parse(response.Headers.Get("Date"));
					}
					catch(Exception)
					{
						
					}
				}
				// The raw Set-Cookie text and its time are stored in a static field, so every
				// proxy instance shares it.
				WS.cookieObject = new Cookie(response.Headers.Get(RESPONSEHEADER_SESSIONCOOKIE),RequestTime);
			}
		}
	}
}
