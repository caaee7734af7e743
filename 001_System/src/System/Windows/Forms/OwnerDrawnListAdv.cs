/*
 * Shows a list of items drawn by DrawItem handlers, one call per row, while derived classes supply
 * each row's height through GetItemHeight and build items from data rows through BuildItemForRow.
 * Each paint fills an offscreen bitmap, which OnResize and RefreshItems rebuild for the current
 * size, and copies it to the screen; when ShowScrollbar is on, the first row drawn comes from the
 * scrollbar's value. The selection moves by mouse, by the Up and Down keys, through SelectedIndex
 * or with the bound source's position, and a change repaints the old and new rows straight onto
 * the control. Setting DataSource or DisplayMember resolves a CurrencyManager through the
 * BindingContext, hooks its PositionChanged and ItemChanged events and the list's ListChanged, and
 * rebuilds BaseItems between BeginUpdate and EndUpdate.
 */
using System;
using System.Drawing;
using System.Collections;
using System.ComponentModel;
using System.Windows.Forms;
using System.Data;

namespace System.Windows.Forms {
	public abstract class OwnerDrawnListAdv : Control {
		private int selectedIndex = -1;
        /// <summary>
        /// Replaced in the constructor by the scrollbar's own width, which is the strip kept for it
        /// on the right in RefreshItems and OnResize.
        /// </summary>
        private int SCROLL_WIDTH = 20;
        private event EventHandler dataSourceChanged;
        private event EventHandler displayMemberChanged;
        private event System.Windows.Forms.DrawItemEventHandler drawItem;
        private event EventHandler selectedIndexChanged;

        #region Events
        public event EventHandler DataSourceChanged
        {
            add { this.dataSourceChanged += value; }
            remove { this.dataSourceChanged -= value; }
        }
        public event EventHandler DisplayMemberChanged
        {
            add { this.displayMemberChanged += value; }
            remove { this.displayMemberChanged -= value; }
        }
        public event System.Windows.Forms.DrawItemEventHandler DrawItem
        {
            add { this.drawItem += value; }
            remove { this.drawItem -= value; }
        }
        public event EventHandler SelectedIndexChanged
        {
            add { this.selectedIndexChanged += value; }
            remove { this.selectedIndexChanged -= value; }
        }
        #endregion
		/// <summary>
		/// The scrollbar starts hidden as a child control, and its ValueChanged repaints the whole
		/// list, which is how scrolling takes effect.
		/// </summary>
		public OwnerDrawnListAdv() {
			listItems = new ArrayList();
			vScroll = new VScrollBar();
			vScroll.Hide();
			vScroll.ValueChanged+=new EventHandler(vScroll_ValueChanged);
			vScroll.Value=0;
			Controls.Add(vScroll);

            SCROLL_WIDTH = vScroll.Width;

			// origHeight starts from the initial height, which RefreshItems restores while the
			// scrollbar is off.
			itemWidth=Width;
			origHeight=this.Height;
			this.BackColor=System.Drawing.Color.Red;
		}

		#region Properties

        /// <summary>
        /// Turning the scrollbar on switches painting from every item starting at row zero to
        /// DrawCount rows starting at the scrollbar's value; OnResize is called to lay out the
        /// scrollbar and rebuild the offscreen bitmap at once.
        /// </summary>
        public bool ShowScrollbar {
			get {return showScrollbar;}
			set 
				{
				if(showScrollbar != value) 
					{
					showScrollbar = value;
					vScroll.Visible=showScrollbar;
                    OnResize(null);
				}
			}
		}

        public int TopIndex {
			get { return topIndex; }
            // OnPaint takes the top row from the scrollbar, so the scrollbar is moved with it.
            set { topIndex = value; vScroll.Value = value; base.Invalidate(); }
		}

        protected virtual IList BaseItems {
			get { return listItems; }
		} // Items

        /// <summary>
        /// Only RefreshItems reads this value, to round the control's height down to whole rows;
        /// row positions themselves come from GetItemHeight.
        /// </summary>
        public virtual int ItemHeight {
			get { return itemHeight; }
			set { itemHeight = value; }
		} // ItemHeight

		private int itemHeight = 12;

        public int SelectedIndex {
			get { return selectedIndex; }
			// Repaints just the old and new rows on the screen instead of the whole control, and
			// does not scroll; the Up and Down keys call EnsureVisible themselves when the row is
			// out of view.
			set { 
					if( selectedIndex != value)
					{
						prevSelection = selectedIndex;
						selectedIndex = value;
						using ( Graphics graphics = this.CreateGraphics() )
						{
							if (prevSelection!=-1) 
							{
								PaintItem( graphics, prevSelection);
							}
							PaintItem( graphics, this.selectedIndex);
							// The border is drawn again because a row rectangle starts at x 0 and
							// can cover the control's outer pixel.
							DrawBorder(graphics);
						}
						OnSelectedIndexChanged(EventArgs.Empty);	
					}
				}
		} // SelectedIndex

        public System.Drawing.Image BackgroundImage
        {
			get { return backgroundImage;}
            set { backgroundImage = value; base.Invalidate(); }
		}

        /// <summary>
        /// Hides Control.Height so a height set here is also remembered in origHeight; code that
        /// sets Height through a Control reference reaches base.Height and leaves origHeight as it
        /// was.
        /// </summary>
        public new int Height {
			get { return base.Height; }
			set { base.Height=value; origHeight=value; base.Invalidate();}
		}
		#endregion

        /// <summary>
        /// Scrolls by setting the scrollbar value, which repaints through vScroll_ValueChanged.
        /// With Value 5 and DrawCount 4, index 10 sets Value to 10 - 4 + 1 = 7, index 3 sets it to
        /// 3, and indexes 5 to 8 leave it alone.
        /// </summary>
        public void EnsureVisible(int index) { 
			if (index < this.vScroll.Value) {this.vScroll.Value=index;}
			else if (index>=this.vScroll.Value+this.DrawCount) {this.vScroll.Value=(index-this.DrawCount)+1;}
		}
        /// <summary>
        /// Makes the same window test as EnsureVisible without scrolling.
        /// </summary>
        private bool ScrollIsNeeded(int index)
        { 
			bool ret=false;
			if (index < this.vScroll.Value) {ret=true;}
			else if (index>=this.vScroll.Value+this.DrawCount) {ret=true;}
			return ret;
		}

        protected virtual void OnSelectedIndexChanged(EventArgs e) {
            if (this.selectedIndexChanged != null)
            {
                selectedIndexChanged(this, e);
            }

			// Writes the selection into the bound source's current row, except while
			// SetSelectedIndex is applying the manager's own Position (m_changingIndex) or when
			// nothing is selected.
			if (!this.m_changingIndex && this.SelectedIndex>=0 && this.m_currencyManager!=null) 
			{
				this.m_currencyManager.Position=this.SelectedIndex;
			}
		}
        protected virtual void OnDrawItem(object sender, DrawItemEventArgs e) {
            if (this.drawItem != null)
            {
                drawItem(sender, e);
            }
		}
        public void RefreshItems() { 
			// Nothing is laid out while BeginUpdate is in effect; EndUpdate calls this method
			// again.
			if(bStopDrawing==true) {return;}

			if(Width ==0 || Height==0) { return;}
			
			// Without the scrollbar the list takes back the height last set through Height and
			// draws every item from the top.
			if(showScrollbar==false) {
				this.vScroll.Visible=false;
				this.Height=this.origHeight;

				if(this.m_bmpOffscreen!=null) {this.m_bmpOffscreen.Dispose();}
				m_bmpOffscreen=new Bitmap(Width, Height);
				if(this.gxOff!=null) {this.gxOff.Dispose();}
				this.gxOff=Graphics.FromImage(this.m_bmpOffscreen);
				// The Down key's upper limit, as below.
				this.vScroll.Maximum=this.BaseItems.Count;
			} else {
				// Rounds the height down to whole rows of ItemHeight, so 100 with 12-pixel rows
				// becomes 96. It goes through base.Height so origHeight keeps the unrounded value,
				// and an actual change raises OnResize, which rebuilds the offscreen bitmap.
				base.Height=(base.Height / itemHeight)*itemHeight;
				int nItems=0;
				int nTotalHeight=0;
				// Counts rows from topIndex until the running total of heights exceeds the
				// control's height, so the row that crosses the bottom is counted too.
				for(int i=this.topIndex; i < this.BaseItems.Count; i++) {
					if (nTotalHeight>this.Height) break;
					nTotalHeight += this.GetItemHeight(i);
					nItems++;
				}
				vScroll.Bounds=new Rectangle(Width - SCROLL_WIDTH, 0, SCROLL_WIDTH, Height );
				// With Maximum at the item count and LargeChange at the rows that fit, the thumb
				// can reach Count - LargeChange + 1: 20 items with 5 rows stop scrolling at Value
				// 16.
				if(nTotalHeight > this.Height) {
					vScroll.Visible=true;
					this.vScroll.LargeChange=nItems;
				} else {
					vScroll.Visible=false;
					this.vScroll.LargeChange=this.BaseItems.Count;
				}
				this.vScroll.Maximum=this.BaseItems.Count;
			}
			Invalidate();
		}

        protected override void OnGotFocus(EventArgs e) { this.vScroll.Invalidate(); base.OnGotFocus (e); }

        /// <summary>
        /// Rebuilds the offscreen bitmap at the new size in every branch and lays out the scrollbar
        /// again; here the scrollbar is shown when the item count exceeds the rows counted from
        /// topIndex.
        /// </summary>
        protected override void OnResize(EventArgs e)
        {
            base.OnResize(e);
            // A Bitmap cannot be created with a zero width or height, so layout waits for a real
            // size.
            if (Width == 0 || Height == 0)
                return;

            if (this.showScrollbar == false)
            {
                vScroll.Visible = false;

                if (this.m_bmpOffscreen != null)
                    this.m_bmpOffscreen.Dispose();
                m_bmpOffscreen = new Bitmap(Width, Height);

                if (this.gxOff != null)
                    this.gxOff.Dispose();

                this.gxOff = Graphics.FromImage(this.m_bmpOffscreen);
            }
            else
            {
                int nItems = 0;
                int nTotalHeight = 0;
                for (int i = this.topIndex; i < this.BaseItems.Count; i++)
                {
                    if (nTotalHeight > this.Height)
                        break;
                    nTotalHeight += this.GetItemHeight(i);
                    nItems++;
                }
                this.vScroll.Bounds = new Rectangle(Width - SCROLL_WIDTH, 0, SCROLL_WIDTH, Height);
                if (this.BaseItems.Count > nItems)
                {
                    vScroll.Visible = true;
                    this.vScroll.LargeChange = nItems;

                    if (this.m_bmpOffscreen != null)
                        this.m_bmpOffscreen.Dispose();
                    m_bmpOffscreen = new Bitmap(Width, Height);

                    if (this.gxOff != null)
                        this.gxOff.Dispose();

                    this.gxOff = Graphics.FromImage(this.m_bmpOffscreen);

                }
                else
                {
                    vScroll.Visible = false;
                    this.vScroll.LargeChange = this.BaseItems.Count;

                    if (this.m_bmpOffscreen != null)
                        this.m_bmpOffscreen.Dispose();
                    m_bmpOffscreen = new Bitmap(Width, Height);

                    if (this.gxOff != null)
                        this.gxOff.Dispose();

                    this.gxOff = Graphics.FromImage(this.m_bmpOffscreen);

                }
                this.vScroll.Maximum = this.BaseItems.Count;
            }
            Invalidate();
        }

        /// <summary>
        /// The whole client area is painted into the offscreen bitmap in OnPaint, so the background
        /// erase is skipped and the screen is drawn once per paint.
        /// </summary>
        protected override void OnPaintBackground(PaintEventArgs e) { }

        /// <summary>
        /// Finds the clicked row by adding row heights from topIndex until the total passes e.Y:
        /// with 12-pixel rows, topIndex 3 and a click at y 30, the totals 12, 24, 36 pick row 5. A
        /// click below the last row clears the selection to -1.
        /// </summary>
        protected override void OnMouseDown(MouseEventArgs e)
        {
			base.OnMouseDown(e);

			if (this.BaseItems.Count==0) {return;}

			// Remembered so OnMouseUp raises SelectedIndexChanged only when the row changed.
			this.prevSelection=selectedIndex;

			int nTotalHeight=0;
			for(int i=topIndex; i < this.BaseItems.Count; i++) {
				int thisH = this.GetItemHeight(i);
				nTotalHeight += thisH;
				if (nTotalHeight >e.Y ) {
					// Set through the field and not the property, so the event waits for
					// OnMouseUp.
					this.selectedIndex  =i;
					break;
				}
			}
			if(e.Y >=nTotalHeight ) {this.selectedIndex=-1;}

			using ( Graphics graphics = this.CreateGraphics() ) {
				if (prevSelection!=-1) 
				{
					PaintItem( graphics, prevSelection);
				}
				PaintItem( graphics, this.selectedIndex);
				DrawBorder(graphics);
			}
			// Taking the focus lets the arrow keys move the selection afterwards.
			if (!this.Focused) {this.Focus();}
            
        }

        protected override void OnMouseUp(MouseEventArgs e) { base.OnMouseUp (e); if (prevSelection!=selectedIndex) { this.OnSelectedIndexChanged(EventArgs.Empty);}}

        /// <summary>
        /// Up and Down reach OnKeyDown (and a form's key preview) instead of moving the focus.
        /// </summary>
        protected override bool IsInputKey(Keys keyData)
        {
            return keyData == Keys.Up || keyData == Keys.Down || base.IsInputKey(keyData);
        }

        protected override void OnKeyDown(KeyEventArgs e) {
			switch(e.KeyCode) {
				case Keys.Down : 
					// Maximum is kept equal to BaseItems.Count by RefreshItems and OnResize, so
					// this test stops at the last item.
					if(SelectedIndex < vScroll.Maximum - 1) {
						// When the next row is out of view the field is changed and EnsureVisible
						// scrolls, which repaints everything; otherwise the property repaints just
						// the two rows.
						if (ScrollIsNeeded(selectedIndex +1)) {
							selectedIndex++;
							this.EnsureVisible(this.selectedIndex);
							this.OnSelectedIndexChanged(EventArgs.Empty);
						}
						else {
						SelectedIndex = SelectedIndex + 1;
						}
					}

					break;
				case Keys.Up : 
					// Minimum is never set here, so it keeps the scrollbar's default of zero and
					// Up stops at the first row.
					if(SelectedIndex > vScroll.Minimum) {
						if (ScrollIsNeeded(selectedIndex -1)) {
							selectedIndex--;
							this.EnsureVisible(this.selectedIndex);
							this.OnSelectedIndexChanged(EventArgs.Empty);
						}
						else {
						SelectedIndex = SelectedIndex - 1;
						}
					}
					break;
				// Paging, Home, End and Left are accepted but do nothing.
				case Keys.Prior : break;
				case Keys.Next : break;
				case Keys.End : break;
				case Keys.Home : break;
				case Keys.Left : break;
			}
			base.OnKeyDown (e);
		}

        /// <summary>
        /// Draws the whole list into the offscreen bitmap and copies it to the screen in one call.
        /// It draws through gxOff, so OnResize or RefreshItems has to have built the bitmap at a
        /// nonzero size first.
        /// </summary>
        protected override void OnPaint(PaintEventArgs e)
        {
            if (bStopDrawing == true) { return; }

            using (SolidBrush b = new SolidBrush(BackColor))
            {
                this.gxOff.FillRectangle(b, 0, 0, Width, Height);
            }


            if (backgroundImage != null)
                this.gxOff.DrawImage(backgroundImage, 1, 0);

            int ncount = 0;

            // topIndex follows the scrollbar here, so scrolling takes effect on the next paint; it
            // is set before DrawCount is read, since DrawCount counts from it.
            if (this.showScrollbar == true)
            {
                if (this.vScroll.Value == -1)
                    this.topIndex = 0;
                else
                    this.topIndex = this.vScroll.Value;
            }
            else
                this.topIndex = 0;

            if(this.showScrollbar==true) {
				ncount = this.DrawCount;
			}
			else {ncount=this.BaseItems.Count;}

			// Rows are narrowed by the scrollbar's width while it shows, so the scrollbar covers
			// none of their drawing.
			if(vScroll.Visible==true) {itemWidth=Width - vScroll.Width;}
			else {itemWidth=Width;}

            for (int i = topIndex; i < ncount + topIndex; i++)
            {
                this.PaintItem(this.gxOff, i);
            }

		    DrawBorder(gxOff);
			e.Graphics.DrawImage( m_bmpOffscreen, 0, 0 );
			vScroll.Value = vScroll.Value;
		}

        /// <summary>
        /// Refresh invalidates and repaints at once, so a new scroll position shows straight away.
        /// </summary>
        private void vScroll_ValueChanged(object sender, EventArgs e)
        {
            Refresh();
        }
        protected override void OnParentChanged(EventArgs e)
        { }
		/// <summary>
		/// Applies a selection that comes from the bound source by repainting the two rows, then
		/// invalidates so the next paint redraws the whole list. It raises no event itself;
		/// SetSelectedIndex does that.
		/// </summary>
		private void ChangeSelection( int index ) {

			if ( this.BaseItems.Count == 0)
				return;
			prevSelection = selectedIndex;
			selectedIndex = index;
			using ( Graphics graphics = this.CreateGraphics() ) {
				if (prevSelection!=-1) {
					PaintItem( graphics, prevSelection );
				}
                PaintItem(graphics, selectedIndex);
                DrawBorder(graphics);
			}
			//unexpected results if done between creation and disposal of Graphics object
			this.Invalidate();
		}
        /// <summary>
        /// DrawRectangle covers one pixel more than the rectangle's width and height, so both are
        /// reduced by one to keep the right and bottom edges inside the client area.
        /// </summary>
        private void DrawBorder(System.Drawing.Graphics gr)
        {
            Rectangle rc = ClientRectangle;
            rc.Height -= 1;
            rc.Width -= 1;
            using (Pen pen = new Pen(Color.Black))
            {
                gr.DrawRectangle(pen, rc);
            }
        }
		/// <summary>
		/// Finds the row's top by adding the heights of the rows from topIndex that come before it:
		/// with heights 12, 20 and 12 and topIndex 0, row 2 starts at y 32 and is 12 high. Rows
		/// above topIndex or past the end are skipped, which also covers an index of -1.
		/// </summary>
		private void PaintItem( Graphics graphics, int Index ) {
			if ( this.BaseItems.Count - 1 < Index ) { return; }
			int rectHeight=0;
			int yPos=0;
			if (Index<this.topIndex ) {return;}

			for (int i=topIndex; i < this.BaseItems.Count; i++) {
				int h = GetItemHeight(i);
				if (Index==i) {
					rectHeight=h;
					break;
				}
				yPos+=h;
			}


			Rectangle rect = new Rectangle( 0, yPos, this.itemWidth, rectHeight);
			DrawItemState state;
			if ( Index == selectedIndex ) {
				state = DrawItemState.Selected;
			}
			else state=DrawItemState.None;
            // The handler does the actual drawing, and only the row at selectedIndex gets the
            // Selected state.
            DrawItemEventArgs e = new DrawItemEventArgs(graphics,this.Font,rect,Index,state);
			OnDrawItem(this, e);
		}

		#region Properties internal
        /// <summary>
        /// Counts rows from topIndex while the running height has not passed base.Height, so a row
        /// crossing the bottom, or starting exactly on it, is included: with height 48 and 12-pixel
        /// rows it returns 5.
        /// </summary>
        internal int DrawCount {
			get	{
				int nTotalHeight=0;
				int nDrawCount=0;
				for(int i=topIndex; i < this.BaseItems.Count; i++) {
					if (nTotalHeight>base.Height) break;
					nTotalHeight += this.GetItemHeight(i);
					nDrawCount++;
				}
				return nDrawCount;
			}
		} // DrawCount
		#endregion

        /// <summary>
        /// Calls do not nest: one EndUpdate resumes drawing and lays the list out again, however
        /// many BeginUpdate calls came before it.
        /// </summary>
        public void BeginUpdate() { bStopDrawing=true; }
        public void EndUpdate() {  bStopDrawing = false; RefreshItems();}


		#region Bind code
		public object DataSource{
			get{
				return m_dataSource;
			}
			set{
				// Setting the same object again does nothing; a null source unhooks every handler,
				// empties the items and resets DisplayMember to an empty string.
				if ( m_dataSource!=value ){

					// Allow to set the enumerable only to list, but not to only binding list
					if ( value != null && !(value is IList) && !(value is IListSource)){
						throw new ArgumentException("Data source must be IList or IListSource");
					}
					m_dataSource = value;
					if ( m_dataSource==null ) {  
						if ( m_currencyManager!=null ) {
							m_currencyManager.PositionChanged -= new System.EventHandler(this.currencyManager_PositionChanged);
							m_currencyManager.ItemChanged -= new ItemChangedEventHandler(this.currencyManager_ItemChanged);
						}
						if ( m_bindingList!=null ) {
							m_bindingList.ListChanged -= new ListChangedEventHandler(this.bindingList_ListChanged);
							m_bindingList = null;
						}
						m_currencyManager = null;
						m_DataMember="";
						BaseItems.Clear(); 
						RefreshItems();
						OnDataSourceChanged( EventArgs.Empty );
						return;
					}
					// Resolves the manager for the new source and reloads only when the manager or
					// its list changed.
					SetDataBinding(false);
					OnDataSourceChanged( EventArgs.Empty );
				}
			}
		}

		public string DisplayMember{
			get	{
				return m_DataMember;
			}
			set{
				if( m_DataMember!=value ){
					m_DataMember = value;
					// Passing true forces a reload even when the manager is unchanged, so the
					// items are built again with the current manager.
					SetDataBinding( true );
					OnDisplayMemberChanged( EventArgs.Empty );
				}
			}
		}

        protected virtual void OnDataSourceChanged(EventArgs e)
        {
            if (this.dataSourceChanged != null)
            {
                dataSourceChanged(this, e);
            }
		}

        protected virtual void OnDisplayMemberChanged(EventArgs e)
        {
            if (this.displayMemberChanged != null)
            {
                displayMemberChanged(this, e);
            }
		}

        /// <summary>
        /// The binding context decides which CurrencyManager serves the data source, so the binding
        /// is resolved again whenever it changes.
        /// </summary>
        protected override void OnBindingContextChanged(EventArgs e)
        {
            base.OnBindingContextChanged(e);
            SetDataBinding(false);
        }
        private void SetDataBinding(bool reload)
        {
            // Without a BindingContext nothing is hooked or loaded; OnBindingContextChanged tries
            // again once one is available.
            if (BindingContext != null)
            {// find new CurrencyManager and BindingList
                CurrencyManager newManager = null;
                IBindingList newList = null;
                if (DataSource != null)
                {

                    // A null data member asks for the manager of the whole list, and the cast
                    // expects the CurrencyManager that list sources get.
                    newManager = (CurrencyManager)BindingContext[DataSource, null];
                    if (newManager != null)
                    {
                        newList = newManager.List as IBindingList;
                    }
                }
                bool listsChanged = false;

                // Handlers are removed from the old manager before the new one is hooked, so the
                // old source stops calling into this control and the new one does not get a second
                // handler.
                if (newManager != m_currencyManager)
                {// unhook previous manager
                    if (m_currencyManager != null)
                    {
                        m_currencyManager.PositionChanged -= new System.EventHandler(this.currencyManager_PositionChanged);
                        m_currencyManager.ItemChanged -= new ItemChangedEventHandler(this.currencyManager_ItemChanged);
                    }
                    m_currencyManager = newManager;

                    // hook up new manager
                    if (newManager != null)
                    {
                        listsChanged = true;
                        newManager.PositionChanged += new System.EventHandler(this.currencyManager_PositionChanged);
                        m_currencyManager.ItemChanged += new ItemChangedEventHandler(this.currencyManager_ItemChanged);

                    }
                }

                // now check if the bindingList is new
                if (newList != m_bindingList)
                {
                    // unhook from the old list
                    if (m_bindingList != null)
                    {
                        m_bindingList.ListChanged -= new ListChangedEventHandler(
                            this.bindingList_ListChanged);
                    }

                    m_bindingList = newList;

                    // hook to new list
                    if (newList != null)
                    {
                        listsChanged = true;
                        newList.ListChanged += new ListChangedEventHandler(
                            this.bindingList_ListChanged);
                    }
                }

                // m_properties is refreshed before the items are built, so BuildItemForRow can
                // read the current property descriptors.
                if (listsChanged ||
                    (reload && this.m_currencyManager != null))
                {
                    this.m_properties = m_currencyManager.GetItemProperties();
                    LoadItemsFromSource();
                }
            }
        }

        /// <summary>
        /// Rebuilds every item from the manager's list with drawing stopped, then selects the
        /// manager's current row; the finally block ends the update even when building a row
        /// throws.
        /// </summary>
        private void LoadItemsFromSource()
        {
            BeginUpdate();
            try
            {
                BaseItems.Clear();
                IList list = this.m_currencyManager.List;
                int count = list.Count;
                for (int i = 0; i < count; i++)
                {
                    BuildItemForRow(list[i]);
                }

                int position = m_currencyManager.Position;
                if (position != -1)
                {
                    // SetSelectedIndex sets m_changingIndex, so this selection is not written back
                    // to Position.
                    SetSelectedIndex(position);
                }
            }
            finally
            {
                this.EndUpdate();
            }
        }

        private void currencyManager_MetaDataChanged(object sender, EventArgs e)
        {
            this.LoadItemsFromSource();
        }
        /// <summary>
        /// Follows the manager's current row, including -1 when it has none.
        /// </summary>
        private void currencyManager_PositionChanged(object sender, EventArgs e)
        {
            this.SetSelectedIndex(m_currencyManager.Position);
        }
        private void bindingList_ListChanged(object sender, ListChangedEventArgs e)
        {
            switch (e.ListChangedType)
            {
                case ListChangedType.Reset:
                    LoadItemsFromSource();
                    break;

                // BuildItemForRow may add the rebuilt item to the end of BaseItems; the count
                // check removes that copy, so the row is only replaced at its index and the item
                // count stays the same.
                case ListChangedType.ItemChanged:
                    {
                        object row = m_currencyManager.List[e.NewIndex];
                        this.BeginUpdate();
                        int countBefore = this.BaseItems.Count;
                        object item = this.BuildItemForRow(row);
                        if (this.BaseItems.Count > countBefore)
                            this.BaseItems.RemoveAt(this.BaseItems.Count - 1);
                        this.BaseItems[e.NewIndex] = item;
                        this.EndUpdate();
                    }
                    break;

                case ListChangedType.ItemAdded:
                    {
                        object row = m_currencyManager.List[e.NewIndex];
                        // Ignore the case where a new item is added to a DataView, but the userhas
                        // not yet edited that row.  Were we to display the new row, we'd getan extra
                        // item at the end of the ListBox.
                        DataRowView view = row as DataRowView;
                        // A row added to a DataView that is still being edited is not shown until
                        // it has been edited. Nor is a row built again that the reload on the
                        // manager's ItemChanged, which comes first, has built already.
                        if (((view == null) || (!view.IsNew)) && this.BaseItems.Count < m_currencyManager.List.Count)
                        {
                            this.BeginUpdate();
                            // BuildItemForRow adds the row to BaseItems at the end, and it is
                            // moved to its index in the source.
                            object added = this.BuildItemForRow(row);
                            this.BaseItems.Remove(added);
                            this.BaseItems.Insert(e.NewIndex, added);
                            this.EndUpdate();
                        }
                    }
                    break;

                case ListChangedType.ItemDeleted:
                    // Only removes a row that the control actually has, since new DataView rows
                    // may have been skipped when added, or the reload on the manager's
                    // ItemChanged, which comes first, may have dropped it already.
                    if (e.NewIndex < this.BaseItems.Count && this.BaseItems.Count > m_currencyManager.List.Count)
                    {
                        this.BeginUpdate();
                        this.BaseItems.RemoveAt(e.NewIndex);
                        this.EndUpdate();
                    }
                    break;

                // Moves the existing item without building it again.
                case ListChangedType.ItemMoved:
                    this.BeginUpdate();
                    object movedItem = this.BaseItems[e.OldIndex];
                    this.BaseItems.RemoveAt(e.OldIndex);
                    this.BaseItems.Insert(e.NewIndex, movedItem);
                    EndUpdate();
                    break;

                // Items are built from the source's properties, so any change to those properties
                // rebuilds all items.
                case ListChangedType.PropertyDescriptorAdded:
                case ListChangedType.PropertyDescriptorDeleted:
                case ListChangedType.PropertyDescriptorChanged:
                    LoadItemsFromSource();
                    break;
            }
        }

        /// <summary>
        /// m_changingIndex stops OnSelectedIndexChanged from writing Position back while the
        /// manager's position is being applied. Indexes at or past the item count are ignored.
        /// </summary>
        private void SetSelectedIndex(int index)
        {
            if (!this.m_changingIndex)
            {
                this.m_changingIndex = true;
                if (this.BaseItems.Count > index)
                {
                    ChangeSelection(index);
                    // Position -1 (no current row) clears the selection without scrolling.
                    if (index != -1)
                        this.EnsureVisible(index);
                    OnSelectedIndexChanged(EventArgs.Empty);
                }
                m_changingIndex = false;
            }
        }

        /// <summary>
        /// An Index of -1 is handled as a change to the whole list: the list's ListChanged is
        /// hooked again if the manager now holds a different list, and then every item is rebuilt.
        /// </summary>
        private void currencyManager_ItemChanged(object sender, ItemChangedEventArgs e)
        {
            if (e.Index == -1)
            {
                if (m_bindingList == null || !m_bindingList.Equals(m_currencyManager.List))
                {
                    // unhook from old
                    if (m_bindingList != null)
                        m_bindingList.ListChanged -= new ListChangedEventHandler(
                            this.bindingList_ListChanged);

                    // hook to new list
                    m_bindingList = m_currencyManager.List as IBindingList;
                    if (m_bindingList != null)
                    {
                        m_bindingList.ListChanged += new ListChangedEventHandler(
                            this.bindingList_ListChanged);
                    }
                }
                LoadItemsFromSource();
            }
        }
		#endregion

		#region declarations
		private System.Collections.IList listItems;
		private System.Drawing.Bitmap m_bmpOffscreen;
		/// <summary>
		/// First row drawn; OnPaint copies it from the scrollbar value while the scrollbar is on
		/// and resets it to 0 otherwise.
		/// </summary>
		private int topIndex=0;

		#region Bind code
		private object m_dataSource;
		private string m_DataMember;
		private CurrencyManager m_currencyManager;
		private IBindingList m_bindingList;
		/// <summary>
		/// Property descriptors of the bound rows, refreshed in SetDataBinding before each reload
		/// it starts.
		/// </summary>
		internal PropertyDescriptorCollection m_properties;
		#endregion

		/// <summary>
		/// Width passed to DrawItem for each row, set in OnPaint so a visible scrollbar is left
		/// out.
		/// </summary>
		private int itemWidth=0;
		private bool showScrollbar =false;
		public VScrollBar vScroll;
		private System.Drawing.Image backgroundImage;
		/// <summary>
		/// Height last set through Height or at construction; RefreshItems restores it while the
		/// scrollbar is off, since the rounding to whole rows applies only with the scrollbar on.
		/// </summary>
		private int origHeight=0;

		/// <summary>
		/// True while SetSelectedIndex is applying the manager's position.
		/// </summary>
		private bool m_changingIndex=false;
		/// <summary>
		/// Row to repaint as unselected, and the value OnMouseUp compares against to decide whether
		/// the selection changed.
		/// </summary>
		private int prevSelection=0;

		//for begin and end updates
		private bool bStopDrawing=false;
		/// <summary>
		/// Drawing surface for m_bmpOffscreen, created again in OnResize and RefreshItems whenever
		/// the bitmap changes.
		/// </summary>
		Graphics gxOff;

		#region declarations
		/// <summary>
		/// Row heights are added up again on each layout, paint and click, so a row's height has to
		/// stay the same between those calls for clicks and painting to line up.
		/// </summary>
		protected abstract int GetItemHeight( int Index );
		#endregion

		/// <summary>
		/// LoadItemsFromSource ignores the return value, so items appear only as this call adds
		/// them to BaseItems; the ItemAdded and ItemChanged cases use the returned object to move
		/// or replace that item.
		/// </summary>
		protected abstract object BuildItemForRow(object row);
		#endregion
	}
}
