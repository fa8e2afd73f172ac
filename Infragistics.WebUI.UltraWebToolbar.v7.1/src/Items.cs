using Infragistics.WebUI.Shared;

namespace Infragistics.WebUI.UltraWebToolbar
{
    using System;
    using System.CodeDom ;
    using System.Collections;
    using System.IO;
    using System.Web;
    using System.Web.UI;
    using System.Web.UI.WebControls;
    using System.ComponentModel;

	/// <summary>
	///    <para>
	/// Represents a collection of TBObjects. This type supports the infrastructure and is not 
	/// intended to be used directly from your code. 
	///    </para>
	/// </summary>
	[Serializable()]
	public class Items : KeyedObjectCollectionBase, IStateManager
	{
		/// <summary>
		/// Owning toolbar; Add and Insert assign it as the parent of each TBObject, and
		/// setReferences replaces it.
		/// </summary>
		private UltraWebToolbar toolBar;
		/// <summary>
		/// Cached result of SaveViewState; once set it is returned unchanged until ResetViewState
		/// clears it.
		/// </summary>
		private object savedState ;
		private bool isTransacted ;
		private StateManager sm ;
		private bool _isTrackingViewState = false;
		private bool _saveAll = true;
		/// <summary>
		/// Number of items present when InitializeLifetime ran; SaveViewState sizes the static
		/// reorder list from it.
		/// </summary>
		private int _preInitItemCount = 0 ;
		private InitLifecycle _il = InitLifecycle.Unknown ;

		/// <summary>
		/// Static reorder mapping saved as slot 1 of the view state; LoadViewState fills it and
		/// SaveViewState either keeps it or rebuilds it.
		/// </summary>
		private int[] pdsReorderList = null ;
		/// <summary>
		/// Snapshot of the inner list taken before removals are replayed on load, or on the first
		/// save, so SaveViewState walks items in their original order.
		/// </summary>
		private object[] itemCollection = null ;

		/// <summary>
		/// Initializes a new instance of Items.
		/// </summary>
		/// <param name="tbar">An instance of the owning <see cref="UltraWebToolbar"/></param>
		public Items(UltraWebToolbar tbar)
		{
			// A null owner would leave every later Add unable to set a parent, so it is rejected
			// here.
			if ( null == tbar )
			{
				throw new ArgumentNullException("tbar", "Toolbar owner must not be null.") ;
			}

			this.toolBar = tbar ;
			this.sm = new Infragistics.WebUI.UltraWebToolbar.StateManager() ;
			this.isTransacted = true ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBarButton to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property of the new TBarButton.</param>
		/// <returns>A reference to the new TBarButton object.</returns>
		/// <overloads>Specifies a new button to be created in the collection.</overloads>
		public TBarButton AddButton( string text )
		{
			ITBarButton button = ((IButtonFactory)this.toolBar).Create(text);
			TBarButton tbbToReturn = button.Button ;
			this.Add(tbbToReturn) ;
			// The text is set to a placeholder and back so the button is marked dirty and its
			// state is saved next to the other tracked items; with two equal values the dirty mark
			// would not be set.
			string junk = tbbToReturn.Text ;
			// Need to dirty the item to guarantee that it gets adjacent
			// to other TrackViewState states.
			tbbToReturn.Text = "Dirt";
			tbbToReturn.Text = junk ;
			
			return tbbToReturn ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBarButton to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property of the new TBarButton.</param>
		/// <param name="key">The Key property of the new TBarButton.</param>
		/// <returns>A reference to the new TBarButton object.</returns>
		public TBarButton AddButton( string text, string key )
		{
			ITBarButton button = ((IButtonFactory)this.toolBar).Create(text);
			TBarButton tbbToReturn = button.Button ;
			this.Add(tbbToReturn) ;
			tbbToReturn.Key = key ;

			return tbbToReturn;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBButtonGroup to the Items collection.
		///    </para>
		/// </summary>
		public TBButtonGroup AddButtonGroup()
		{
			TBButtonGroup buttonGroup = new TBButtonGroup() ;
			this.Add(buttonGroup) ;
			
			return buttonGroup ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBButtonGroup to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property for the new TBButtonGroup.</param>
		public TBButtonGroup AddButtonGroup(string key)
		{
			TBButtonGroup buttonGroup = new TBButtonGroup() ;
			this.Add(buttonGroup) ;
			buttonGroup.Key = key ;

			return buttonGroup ;
		}
		
		/// <summary>
		///    <para>
		/// Adds a new TBCustom to the Items collection.
		///    </para>
		/// </summary>
		public TBCustom AddCustom()
		{
			TBCustom tbCustom = new TBCustom() ;
			this.Add(tbCustom) ;

			return tbCustom ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBCustom to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property for the new TBCustom.</param>
		public TBCustom AddCustom(string key)
		{
			TBCustom tbCustom = new TBCustom() ;
			this.Add(tbCustom) ;
			tbCustom.Key = key ;

			return tbCustom ;
		}
		
		/// <summary>
		///    <para>
		/// Adds a new TBLabel to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property for the new TBLabel.</param>
		public TBLabel AddLabel(string text)
		{
			TBLabel label = new TBLabel() ;
			this.Add(label) ;
			label.Text = text ;

			return label ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBLabel to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property for the new TBLabel.</param>
		/// <param name="key">The Key property for the new TBLabel</param>
		public TBLabel AddLabel(string text, string key)
		{
			TBLabel label = new TBLabel() ;
			this.Add(label) ;
			label.Text = text ;
			label.Key = key ;

			return label ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBSeparator to the Items collection.
		///    </para>
		/// </summary>
		public TBSeparator AddSeparator()
		{
			TBSeparator sep = new TBSeparator() ;
			this.Add(sep) ;

			return sep ;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBTextBox to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property for the new TBTextBox.</param>
		public TBTextBox AddTextBox(string text)
		{
			TBTextBox textBox = new TBTextBox() ;
			this.Add(textBox) ;
			textBox.Text = text ;

			return textBox;
		}

		/// <summary>
		///    <para>
		/// Adds a new TBTextBox to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="text">The Text property for the new TBTextBox.</param>
		/// <param name="key">The Key property for the new TBTextBox</param>
		public TBTextBox AddTextBox(string text, string key)
		{
			TBTextBox textBox = new TBTextBox() ;
			this.Add(textBox) ;
			textBox.Text = text ;
			textBox.Key = key ;

			return textBox ;
		}

		/// <summary>
		///    <para>
		/// Adds a TBObject to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="tbo">The TBObject to add.</param>
		public void Add (TBObject tbo)
		{
			// Parent first, then lifetime, then ParentTxn, all before List.Add, because OnInsert
			// reads LifeStage and ParentTxn to choose between dynamic and static tracking.
			tbo.parent = this.toolBar;
			if  (tbo.LifeStage == InitLifecycle.Unknown)
				tbo.InitializeLifetime((int)this._il);
			// TXN_UNATTACHED (0) means unassigned. Count before the add is the 1-based position it
			// will get only if it isn't first; the first item of an empty list keeps 0.
			if (tbo.ParentTxn == TBObject.TXN_UNATTACHED)
				tbo.ParentTxn = this.Count ;
			base.List.Add (tbo);
			// Items added after tracking has started must track at once, or their later changes
			// would be lost from view state.
			if ( ((IStateManager)this).IsTrackingViewState )
			{
				tbo.TrackViewState() ;
			}
		}

		/// <summary>
		///    <para>
		/// Adds a System.Web.UI.Control to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="custom">A System.Web.UI.Control to add.</param>
		public void Add (System.Web.UI.Control custom)
		{
			// Wrap the Control in a TBCustom wrapper and add it as a child
			// of the parent toolbar control.
			TBCustom tbc = new TBCustom(custom);
			// The wrapper joins the toolbar's control tree and holds the control as its child, so
			// the control takes part in the page lifecycle.
			toolBar.Controls.Add(tbc);
			tbc.Controls.Add(custom);

			base.List.Add(tbc);
			if ( ((IStateManager)this).IsTrackingViewState )
			{
				((IStateManager)tbc).TrackViewState() ;
			}
		}

		/// <summary>
		///    <para>
		/// Adds a new TBCustom to the Items collection.
		///    </para>
		/// </summary>
		/// <param name="custom">The TBCustom to add.</param>
		public void Add (TBCustom custom)
		{
			this.List.Add (custom);
			if ( ((IStateManager)this).IsTrackingViewState )
			{
				((IStateManager)custom).TrackViewState() ;
			}
		}

		/// <summary>
		/// Internal untyped add. A TBCustom goes into the list once and returns early; a TBObject
		/// that is not a TBCustom falls through to the Control check.
		/// </summary>
		internal void Add(object o)
		{
			if ( o is TBObject )
			{
				((TBObject)o).parent = this.toolBar;
				this.List.Add(o) ;
			}

			if ( o is TBCustom )
			{
				this.List.Add(o) ;
				return ;
			}
			
			// A plain Control is wrapped, then added through the TBCustom overload, which doesn't
			// add the wrapper to the toolbar's Controls as the public Control overload does.
			if ( o is System.Web.UI.Control )
			{
				TBCustom tbc = new TBCustom ((System.Web.UI.Control)o) ;
				this.Add(tbc) ;
			}
		}


		/// <summary>
		///    <para>
		/// Does the Items collection support editing.
		///    </para>
		/// </summary>
		/// <remarks>Always returns false.</remarks>
		public override bool IsReadOnly
		{
			get
			{
				return  false;
			}
		}

		/// <summary>
		///    <para>
		/// Wrapper that returns a TBarButton object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBarButton</param>
		/// <returns>A TBarButton with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBarButton object
		/// contained in this collection has a Key named key.</remarks>
		public TBarButton FromKeyButton (string key)
		{
			object o = this.FromKey(key) ;
			if (o == null)
			{
				return null ;
			}
			if (o is TBarButton)
			{
				return (TBarButton)o ;
			}
			return null ;
		}

		/// <summary>
		///    <para>
		/// Wrapper that returns an ITBarButton object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the ITBarButton</param>
		/// <returns>An ITBarButton with a Key of key.</returns>
		/// <remarks>This will return NULL, if no ITBarButton object
		/// contained in this collection has a Key named key.</remarks>
		public ITBarButton FromKeyIButton(string key)
		{
			object o = this.FromKey(key) ;
			if (o != null && o is ITBarButton)
			{
				return (ITBarButton)o ;
			}
			return null ;
		}
		
		/// <summary>
		///    <para>
		/// Wrapper that returns a TButtonGroup object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBButtonGroup</param>
		/// <returns>A TBButtonGroup with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBButtonGroup object
		/// contained in this collection has a Key named key.</remarks>
		public TBButtonGroup FromKeyButtonGroup (string key)
		{
			object o = this.FromKey(key) ;
			if (o == null)
			{
				return null ;
			}
			if (o is TBButtonGroup)
			{
				return (TBButtonGroup)o ;
			}
			return null ;
		}

		/// <summary>
		///    <para>
		/// Wrapper that returns a TBLabel object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBLabel</param>
		/// <returns>A TBLabel with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBLabel object
		/// contained in this collection has a Key named key.</remarks>
		public TBLabel FromKeyLabel (string key)
		{
			object o = this.FromKey(key) ;
			if (o == null)
			{
				return null ;
			}
			if (o is TBLabel)
			{
				return (TBLabel)o ;
			}
			return null ;
		}
		/// <summary>
		///    <para>
		/// Wrapper that returns a TBTextBox object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBTextBox</param>
		/// <returns>A TBTextBox with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBTextBox object
		/// contained in this collection has a Key named key.</remarks>
		public TBTextBox FromKeyTextBox (string key)
		{
			object o = this.FromKey(key); 
			if (o == null)
			{
				return null ;
			}
			if (o is TBTextBox)
			{
				return (TBTextBox)o ;
			}
			return null ;
		}

		/// <summary>
		///    <para>
		/// Wrapper that returns a TBCustom object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBCustom</param>
		/// <returns>A TBCustom with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBCustom object
		/// contained in this collection has a Key named key.</remarks>
		public TBCustom FromKeyCustom (string key)
		{
			object o = this.FromKey(key) ;
			if (o == null)
			{
				return null ;
			}
			if (o is TBCustom)
			{
				return (TBCustom)o ;
			}
			return null ;
		}

		/// <summary>
		///    <para>
		/// Wrapper that returns a TBSeparator object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the TBSeparator</param>
		/// <returns>A TBSeparator with a Key of key.</returns>
		/// <remarks>This will return NULL, if no TBSeparator object
		/// contained in this collection has a Key named key.</remarks>
		public TBSeparator FromKeySeparator (string key)
		{
			object o = this.FromKey(key) ;
			if (o == null)
			{
				return null ;
			}
			if (o is TBSeparator)
			{
				return (TBSeparator)o ;
			}
			return null ;
		}
		/// <summary>
		///    <para>
		/// Searches the collection and returns a tbObj object from a given key.
		///    </para>
		/// </summary>
		/// <param name="key">The Key property of the tbObj</param>
		/// <returns>A TBObject with a Key of key.</returns>
		/// <remarks>This will return NULL, if no tbObj object
		/// contained in this collection has a Key named key.</remarks>
		public object FromKey(string key)
		{
			// Top-level keys are compared first, then the buttons inside each group. The first
			// match in list order wins, so a duplicate key found later is never returned.
			for (int i=0; i<this.Count; i++)
			{
				object o = this[i] ;

				if ( o  is TBObject )
				{
					TBObject tbo = (TBObject)o ;
					if ( tbo.Key == key)
					{
						return tbo ;
					}
				}

				if ( o is  TBButtonGroup )
				{
					TBButtonGroup tbg = (TBButtonGroup)o ;
					TBarButton fromButtonGroup = tbg.Buttons.FromKeyButton(key) ;
					if ( fromButtonGroup != null )
					{
						return fromButtonGroup ;
					}
				}

				if ( o is TBCustom )
				{
					TBCustom tbc = (TBCustom)o ;
					if ( tbc.Key == key )
					{
						return tbc ;
					}
				}
			}

			return null ;
		}
		
		/// <summary>
		///    <para>
		/// Removes an item from the collection.
		///    </para>
		/// </summary>
		/// <param name="o">The object to remove from the Items collection.</param>
		/// <remarks>o should be a reference to a TBObject or a TBCustom.</remarks>
		public void Remove(object o)
		{
			this.List.Remove(o);	
		}

		/// <summary>
		///    <para>
		/// Inserts a new TBObject into the collection
		///    </para>
		/// </summary>
		/// <param name="index">The index where the TBObject should be inserted.</param>
		/// <param name="tbObj">The TBObject to be inserted.</param>
		public void Insert(int index, TBObject tbObj)
		{
			tbObj.parent = this.toolBar;
			if  (tbObj.LifeStage == InitLifecycle.Unknown)
				tbObj.InitializeLifetime((int)this._il);
			if (tbObj.ParentTxn == TBObject.TXN_UNATTACHED)
				tbObj.ParentTxn = index + 1;	
			this.List.Insert(index, tbObj);
		}

		/// <summary>
		///    <para>
		/// Inserts a new System.Web.UI.Control into the collection.
		///    </para>
		/// </summary>
		/// <param name="index">The index where the System.Web.UI.Control should be inserted.</param>
		/// <param name="o">The System.Web.UI.Control to be inserted.</param>
		public void Insert(int index, Control o)
		{
			this.Insert(index, new TBCustom(o)) ;
		}

		/// <summary>
		///    <para>
		/// Inserts a new TBCustom into the collection.
		///    </para>
		/// </summary>
		/// <param name="index">The index where the TBCustom should be inserted.</param>
		/// <param name="custom">The Control to be inserted.</param>
		public void Insert(int index, TBCustom custom)
		{
			if  (custom.LifeStage == InitLifecycle.Unknown)
				custom.InitializeLifetime((int)this._il);
			if (custom.ParentTxn == TBObject.TXN_UNATTACHED)
				custom.ParentTxn = index + 1;	
			this.List.Insert (index, custom);
		}

		/// <summary>
		/// Anything that is neither a toolbar item nor a Control is ignored without an error.
		/// </summary>
		internal void Insert (int index, object o)
		{
			if ( o is TBObject || o is TBCustom )
			{
				this.List.Insert(index, o) ;
			}
			else if (o is Control)
			{
				this.Insert(index, new TBCustom((Control)o)) ;
			}
		}

		/// <summary>
		///    <para>
		/// Returns the index of the object item in the collection.
		///    </para>
		/// </summary>
		/// <param name="item">The object to search for within the collection.</param>
		/// <returns>The index of the object in the collection.</returns>
		/// <remarks>If object item is a TBObject or TBCustom.  Weakly-typed programming
		/// models (in which the users pass an Object parameter) are slightly slower since
		/// a late-bound call to .IndexOf is required to obtain the desired data.</remarks>
		public int Index(object item)
		{
			return this.List.IndexOf(item);
		}

		/// <summary>
		/// Returns a reference to the object based on its index.
		/// </summary>
		/// <value>The TBObject from the collection located at index.</value>
		public object this[int index]
		{
			get
			{
				// Out-of-range indexes return null instead of throwing; FromKey and the other
				// callers rely on this.
				if (index >= this.Count || index < 0)
				{
					return null ;
				}
				return (object)this.List[index];
			}
		}

		/// <summary>
		/// Creates a clone of the current collection.
		/// </summary>
		public object Clone()
		{
			Items tbi = new Items(this.toolBar);

			for ( int i=0; i < this.Count; i++ )
			{
				object o = this.List[i] ;

				if ( o is TBObject ) 
				{
					if ( o is TBarButton)
					{
						tbi.Add((TBObject)((TBarButton)o).Clone()) ;
					}
					else if (o is TBButtonGroup)
					{
						tbi.Add((TBObject)((TBButtonGroup)o).Clone()) ;
					}
					else if (o is TBLabel)
					{
						tbi.Add((TBObject)((TBLabel)o).Clone()) ;
					}
					else if (o is TBSeparator)
					{
						tbi.Add((TBObject)((TBSeparator)o).Clone()) ;
					}
					else if (o is TBTextBox)
					{
						tbi.Add((TBObject)((TBTextBox)o).Clone()) ;
					}
				}
				else if ( o is TBCustom )
				{
					// TBCustom entries are shared, not cloned, so the clone and the original hold
					// the same instance.
					tbi.Add((TBCustom)o) ;
				}
			}
			return tbi ;
		}

		private void CopyTo(TBObject[] array, int index)
		{
			if (null == array || array.Length <= index)
			{
				return ;
			}
			((ICollection)this.List).CopyTo(array, index);
			
		}

		private int IndexOf(TBObject obj)
		{
			return this.List.IndexOf(obj) ;
		}

		/// <summary>
		/// Position counted only among static items, those with a negative ParentTxn. With items
		/// [static A, dynamic B, static C], C yields 1. Gives -1 if obj isn't a static item.
		/// </summary>
		private int StaticIndexOf(TBObject obj)
		{
			for ( int i=0, j=0, sz=((ICollection)this.List).Count; i < sz ; i++ )
			{
				if ( this.InnerList[i] is TBObject && ((TBObject)this.InnerList[i]).ParentTxn < 0)
				{
					if ( (TBObject)this.InnerList[i] == obj)
					{
						return j ;
					}
					j++ ;
				}
				else if ( this.InnerList[i] is TBCustom && ((TBCustom)this.InnerList[i]).ParentTxn < 0 )
				{
					j++ ;
				}
			}
			return -1 ;

		}

		private int StaticIndexOf(TBCustom custom)
		{
			for ( int i=0, j=0, sz=((ICollection)this.List).Count ; i < sz ; i++ )
			{
				if ( this.InnerList[i] is TBCustom && ((TBCustom)this.InnerList[i]).ParentTxn < 0)
				{
					if ( (TBCustom)this.InnerList[i] == custom)
					{
						return j ;
					}
					j ++ ;
				}
				else if ( this.InnerList[i] is TBObject && ((TBObject)this.InnerList[i]).ParentTxn < 0 )
				{
					j++ ;
				}

			}
			return -1 ;
		}

		private bool Contains (TBObject obj)
		{
			return this.List.Contains (obj);
		}

		private void Remove(TBObject obj)
		{
			this.List.Remove(obj);	
		}

	

		[EditorBrowsable(EditorBrowsableState.Advanced)]
		internal void InitializeLifetime(int stage)
		{
			// The items present now receive the stage, and afterwards the collection moves to
			// PostInit, so items added later are treated as dynamic by OnInsert.
			this._il = (InitLifecycle)stage ;
			this._preInitItemCount = this.Count ;

			for ( int i=0; i < this._preInitItemCount ; i++ )
			{
				try
				{
					((TBObject)this[i]).InitializeLifetime(stage);
					((TBObject)this[i]).ParentTxn = -(i+1) ;
				}
				catch (System.InvalidCastException)
				{
					// The casts are tried to sort TBObject from TBCustom; an entry that is neither
					// is skipped.
					try
					{
						((TBCustom)this[i]).InitializeLifetime(stage) ;
						((TBCustom)this[i]).ParentTxn = -(i+1) ;
					}
					catch (System.InvalidCastException)
					{
					}
				}
			}

			this._il = InitLifecycle.PostInit ;
		}

		#region IStateManager Members
        bool IStateManager.IsTrackingViewState
		{
			get
			{
				return this._isTrackingViewState ;
			}
		}

        void IStateManager.LoadViewState(object savedState)
        {
            if (savedState == null)
            {
                return;
            }

            object[] state = savedState as object[];
            // The state must be the five-slot array from SaveViewState: removals, arrangements,
            // static mods, dynamic indexes and dynamic mods. Any other shape is ignored.
            if (state == null || state.Length != 5)
            {
                return;
            }

            int[] removals = state[0] as int[];

            // The pre-removal order is captured before the removals below, because
            // GetRearrangementMapping needs the original positions.
            itemCollection = System.Collections.ArrayList.Adapter(this.InnerList).ToArray(typeof(object)) as object[];

            if (removals != null)
            {
                int i = 0;
                int sz = removals.Length;
                for ( ; i < sz ; i++)
                {
                    // Removals are replayed in their saved order. Each index refers to the list as
                    // already shortened by the earlier removals.
                    this.List.RemoveAt(removals[i]);                        
                }
            }

            int j = 0;
            int sz2 = ((ICollection)this.List).Count;
            object o;
            Infragistics.WebUI.UltraWebToolbar.TBObject tbo;
            Infragistics.WebUI.UltraWebToolbar.TBCustom tbc;

            for ( ; j < sz2 ; j++ )
            {
                o = this.List[j] ;
                tbo = (o as Infragistics.WebUI.UltraWebToolbar.TBObject) ;
                if (tbo != null)
                {
                    try
                    {
                        // Each surviving item gets a fresh proof id mapped to its present index. A
                        // duplicate add that throws InvalidOperationException is swallowed.
                        tbo.ProofID = System.Guid.NewGuid() ;
                        this.sm.PHT.Add(tbo.ProofID, j) ;
                    }
                    catch (InvalidOperationException)
                    {
                        //Should have already been added ;
                    }
                }
                else
                {
                    tbc = (o as Infragistics.WebUI.UltraWebToolbar.TBCustom) ;

                    if ( tbc != null )
                    {
                        try
                        {
                            tbc.ProofID = System.Guid.NewGuid() ;
                            this.sm.PHT.Add(tbc.ProofID, j) ;
                        }
                        catch ( InvalidOperationException ) 
                        {
                        }
                    }
                }    
            }

            // Array state[1] == arrangements
            // Array state[2] == staticmods

            int[] arrangements = state[1] as int[] ;
            object[] staticMods = state[2] as object[] ;
            
            if ( staticMods != null )
            {
                int k = 0 ;
                int sk = staticMods.Length ;
                for ( ; k < sk ; k++)
                {
                    // Slot k of staticMods belongs to InnerList[k], so replaying removals first is
                    // what keeps the two aligned. Tracking has to start before loading so the
                    // loaded values stay dirty.
                    if ( staticMods[k] != null && this.InnerList[k] is IStateManager)
                    {
                        ((IStateManager)this.InnerList[k]).TrackViewState() ;
                        ((IStateManager)this.InnerList[k]).LoadViewState(staticMods[k]);
                    }
                }
            }

            if ( arrangements != null )
            {
                object[] innerItems = System.Collections.ArrayList.Adapter(this.InnerList).ToArray(typeof(object)) as object[];
                int u = 0 ;
                int v = 0 ;
                int su = innerItems.Length ;
                int sv = staticMods.Length;
                
                // The loop is bounded by staticMods.Length as well as the item count; -1 in
                // arrangements leaves the slot as it is.
                for ( ; u < su && v < sv ; u++)
                {
                    int idx = arrangements[u];

                    if ( -1 != idx )
                    {
                        this.InnerList[idx] = innerItems[u] ;
                    }
                }
            }

            this.pdsReorderList = this.sm.GetRearrangementMapping(itemCollection) ;

            int[] dynIndex = state[3] as int[] ;
            object[] dynMods = state[4] as object[] ;
            TypeNameFactory tnf = new TypeNameFactory() ;
            
            if ( dynIndex != null && dynMods != null )
            {
                int g = 0 ;
                int sg = dynIndex.Length ;

                for ( ; g < sg ; g++ )
                {
                    System.Web.UI.Pair p = (System.Web.UI.Pair)dynMods[g] ;
                    IStateManager restored = tnf.Expand(p.First as string) as IStateManager;
                    if ( restored != null )
                    {
                        restored.LoadViewState(p.Second) ;

                        // We should set the parent, even if the parent is going to be changed afterwards.
                        Infragistics.WebUI.UltraWebToolbar.TBObject restoredObject = restored as Infragistics.WebUI.UltraWebToolbar.TBObject;
                        if (restoredObject != null)
                        {
                            if (this.Owner != null && typeof(UltraWebToolbar) == this.Owner.GetType())
                            {
                                restoredObject.parent = base.Owner;
                            }
                            // PostInit is the same stage SaveViewState gives to TBCustom items that
                            // have no stage.
                            restoredObject.InitializeLifetime((int)InitLifecycle.PostInit);
                        }
                        else
                        {
                            Infragistics.WebUI.UltraWebToolbar.TBCustom restoredCustom = restored as Infragistics.WebUI.UltraWebToolbar.TBCustom;
                            if (restoredCustom != null)
                            {
                                restoredCustom.InitializeLifetime((int)InitLifecycle.PostInit);
                            }
                        }
                        
                        int Ins = dynIndex[g];
                        int idx = -1;
                        // A restored TBCustom whose key matches an existing one is not inserted
                        // again; the last matching index is the one used.
                        if (restored is Infragistics.WebUI.UltraWebToolbar.TBCustom)
                        {
                            Infragistics.WebUI.UltraWebToolbar.TBCustom newCustom = restored as Infragistics.WebUI.UltraWebToolbar.TBCustom;
                            for (int x = 0, xs = this.InnerList.Count; x < xs; x++)
                            {
                                Infragistics.WebUI.UltraWebToolbar.TBCustom c = this.InnerList[x] as Infragistics.WebUI.UltraWebToolbar.TBCustom;
                                if (c != null)
                                {
                                    string Key = c.Key;
                                    if (newCustom.Key == Key)
                                    {
                                        idx = x;
                                    }
                                }
                            }
                        }

                        if (idx == -1) // this indicates that no existing have been found, therefore, it needs to be inserted.
                        {
                            base.List.Insert(Ins, restored);
                        }
                        else
                        {
                            // in this scenario, we need to realign the dynamic index as the static index was skipped.
                            for (int z = g + 1; z < dynIndex.Length; z++)
                            {
                                if (dynIndex[z] > idx)
                                {
                                    dynIndex[z] = dynIndex[z] - 1;
                                }
                            }
                        }
                    }
                }
            }
        }

        void IStateManager.TrackViewState()
        {
            this._isTrackingViewState = true ;
            int i = 0 ;
            int sz = ((ICollection)this.List).Count ;
            for ( ; i < sz ; i++ )
            {
                object o = this.List[i] ;
                ((IStateManager)o).TrackViewState() ;
            }
        }

        object IStateManager.SaveViewState()
        {
            // _saveAll is never cleared in this file, so the null at the end of this method isn't
            // reached here.
            if ( this._saveAll ) 
            {
                if ( null != this.savedState )
                {
                    return this.savedState ;
                }

                // With nothing in the list and nothing removed there is no state, and null is
                // returned.
                if ( ((ICollection)this.List).Count == 0 && this.sm.Removals.Length == 0 )
                {
                    return null ;
                }

                // True when no mapping came from LoadViewState; in that case the mapping is built
                // from static items while the loop below runs.
                bool initializedReorderList = (null == this.pdsReorderList);

                System.Collections.ArrayList dynamicModifications = new System.Collections.ArrayList(this.Count) ;
                System.Collections.ArrayList dynamicIndex = new System.Collections.ArrayList(this.Count) ;

                TypeNameFactory tnf = new TypeNameFactory() ;
                int i = 0 ;
                int sz = this.Count ;
                object o ;

                for ( ; i < sz ; i++ )
                {
                    o = this.List[i];
                    Infragistics.WebUI.UltraWebToolbar.TBObject tbo = o as Infragistics.WebUI.UltraWebToolbar.TBObject;

                    if ( null != tbo ) 
                    {
                        if ( StateManager.IsDynamic(tbo))
                        {
                            System.Web.UI.Pair p = new System.Web.UI.Pair(tnf.Collapse(tbo.GetType()), ((IStateManager)tbo).SaveViewState()) ;
                            dynamicModifications.Add(p) ;
                            dynamicIndex.Add(i) ;
                        }
                    }
                    else 
                    {
                        Infragistics.WebUI.UltraWebToolbar.TBCustom tbc = o as Infragistics.WebUI.UltraWebToolbar.TBCustom ;

                        if ( tbc != null )
                        {
                            // Custom items are always marked dirty, so their full state is written
                            // every time.
                            tbc.SetDirty() ;
                            if (tbc.LifeStage == InitLifecycle.Unknown)
                                tbc.InitializeLifetime((int)InitLifecycle.PostInit);

                            if ( StateManager.IsDynamic(tbc) )
                            {
                                System.Web.UI.Pair p = new System.Web.UI.Pair(tnf.Collapse(tbc.GetType()), ((IStateManager)tbc).SaveViewState());
                                dynamicModifications.Add(p);
                                dynamicIndex.Add(i);
                            }
                        }
                    }
                }
                if (null == this.itemCollection)
                    this.itemCollection = System.Collections.ArrayList.Adapter(this.InnerList).ToArray(typeof(object)) as object[];

                
                for ( int j=0, sz2=itemCollection.Length, c2=0 ; j < sz2 ; j++ )
                {
                    if ( itemCollection[j] is Infragistics.WebUI.UltraWebToolbar.TBObject && this.Contains((Infragistics.WebUI.UltraWebToolbar.TBObject)itemCollection[j]) )
                    {
                        Infragistics.WebUI.UltraWebToolbar.TBObject tbo = (Infragistics.WebUI.UltraWebToolbar.TBObject)itemCollection[j];
                        int staticIndex = tbo.ParentTxn ;
                        string key = tbo.Key ;
                        // The key is set to a placeholder and back to mark the item dirty, so
                        // SaveViewState writes its full state.
                        tbo.Key = "Dirty!" ;
                        tbo.Key = key ;
                        if ( tbo.LifeStage == InitLifecycle.PreInit ) 
                        {
                            // The insert position is clamped to the current count, so slot
                            // |ParentTxn|-1 can't go past the end. For example, ParentTxn -3 with
                            // one entry inserts at 1.
                            this.sm.StaticRehydrates.Insert(
                                Math.Min(sm.StaticRehydrates.Count, Math.Abs(tbo.ParentTxn)-1), 
                                ((IStateManager)tbo).SaveViewState());

                            if ( initializedReorderList )
                            {
                                if ( null == pdsReorderList )
                                {
                                    // One slot for each pre-init item that wasn't removed: 5
                                    // initial items with 2 removals give 3 slots.
                                    pdsReorderList = new int[(int)(this._preInitItemCount - this.sm.Removals.Length)] ;
                                }
                                
                                // Calculates the target static index of the TBObject.
                                // NOT THE SAME as object's ActualPosition.
                                pdsReorderList[c2] = this.StaticIndexOf(tbo) ;
                                c2++ ;
                            }
                        }

					
					}
                    else if ( itemCollection[j] is Infragistics.WebUI.UltraWebToolbar.TBCustom && this.Contains((Infragistics.WebUI.UltraWebToolbar.TBCustom)itemCollection[j]) )
                    {
                        Infragistics.WebUI.UltraWebToolbar.TBCustom tbc = (Infragistics.WebUI.UltraWebToolbar.TBCustom)itemCollection[j];

                        int staticIndex = tbc.ParentTxn ;
                        tbc.SetDirty() ;
                        if ( tbc.LifeStage == InitLifecycle.PreInit ) 
                        {
                            this.sm.StaticRehydrates.Insert(
                                Math.Min(sm.StaticRehydrates.Count, Math.Abs(tbc.ParentTxn)-1),
                                ((IStateManager)tbc).SaveViewState());
                            
                            if ( initializedReorderList ) 
                            {
                                if ( null == pdsReorderList )
                                {
                                    pdsReorderList = new int[(int)(this._preInitItemCount - this.sm.Removals.Length)] ;
                                }
                                pdsReorderList[c2] = this.StaticIndexOf(tbc);
                                c2++ ;
                            }
                        }
                    }
                }

                if ( false == initializedReorderList )
                {
                    // Reordering list was not initialized inside the loop
                    // because staticRehydratedModifications was correctly
                    // created ahead of time via muted rehydration

                    object[] innerItems = System.Collections.ArrayList.Adapter(this.InnerList).ToArray(typeof(object)) as object[];
                    pdsReorderList = sm.GetRearrangementMapping(innerItems) ;
                }

                // With no dynamic items, slots 3 and 4 stay null, and LoadViewState skips them.
                if ( dynamicIndex.Count == 0 )
                {
                    this.savedState = new object[] {
						this.sm.Removals , 
						this.pdsReorderList,
                        this.sm.StaticRehydrates.ToArray(typeof(object)) as object[],
                        null,
                        null
                                                   } ;
                    return this.savedState ;
                }
                else
                {
                    this.savedState = new object[] {
						this.sm.Removals , 
						this.pdsReorderList,
                        this.sm.StaticRehydrates.ToArray(typeof(object)) as object[],
                        dynamicIndex.ToArray(typeof(int)),
                        dynamicModifications.ToArray(typeof(object))
                                                   } ;
                    return this.savedState ;
                }

            }

            return null ;
        }
	
		#endregion
		
		/// <summary>
		/// Resets the saved state of the items collection.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		public void ResetViewState()
		{
			this.savedState = null ;
		}

		/// <summary>
		/// Flags if this collection will ignore add and remove operations 
        /// for the purpose of ViewState.
		/// </summary>
		protected internal bool EnableTransactions
		{
			get
			{
				return this.isTransacted ;
			}
			set
			{
				if ( value != this.isTransacted ) 
				{
					this.isTransacted = value ;
				}
			}
		}

		/// <summary>
		/// Triggered by ViewState programming framework in response to an Insert 
		/// operation.
		/// </summary>
		/// <param name="index">Index where the item will be inserted</param>
		/// <param name="arg">The item that will be inserted</param>
		protected override void OnInsert(int index, object arg) 
		{
			if (null != this.toolBar && null != this.toolBar.Site && this.toolBar.Site.DesignMode)
			{
				return ;
			}

			if ( arg is TBObject )
			{
				TBObject hur = arg as TBObject;

				if (null != arg) 
				{
					// An item is dynamic when StateManager says so, or when it had no stage and
					// arrived after init. It gets a proof id mapped to -1 instead of a static
					// position.
					if (StateManager.IsDynamic(hur) || (hur.LifeStage == InitLifecycle.Unknown && this._il == InitLifecycle.PostInit)) 
					{
						hur.ProofID = System.Guid.NewGuid() ;
						this.sm.PHT.Add(hur.ProofID, -1) ;					
					}
					else
					{
						this.sm.Move(hur, hur.ParentTxn) ;
					}
				}

				if ( arg is IStateManager )
				{
					((IStateManager)arg).TrackViewState() ;
				}

			}
			else if (arg is TBCustom )
			{
				TBCustom hur = arg as TBCustom ;

				if ( null != arg )
				{
					if (StateManager.IsDynamic(hur) || (hur.LifeStage == InitLifecycle.Unknown && this._il == InitLifecycle.PostInit)) 
					{
						hur.ProofID = System.Guid.NewGuid() ;
						this.sm.PHT.Add(hur.ProofID, -1) ;
					}
					else
					{
						this.sm.Move(hur, hur.ParentTxn) ;
					}
				}

				if ( arg is IStateManager )
				{
					((IStateManager)arg).TrackViewState() ;
				}
			}
		}

		/// <summary>
		/// Triggered by ViewState programming framework after remove operation.
		/// </summary>
		/// <param name="index">Index where the item was removed</param>
		/// <param name="arg">The item that was removed.</param>
		protected override void OnRemoveComplete(int index, object arg) 
		{
			if (null != this.toolBar && null != this.toolBar.Site && this.toolBar.Site.DesignMode)
			{
				return ;
			}

			if ( arg is TBObject )
			{
				this.sm.Remove(arg as TBObject) ;
			}
			else if ( arg is TBCustom )
			{
				this.sm.Remove(arg as TBCustom) ;
			}
		}

		/// <summary>
		/// Triggered by ViewState programming framework in response to a Clear collection method.
		/// </summary>
		protected override void OnClear() 
		{
			if (null != this.toolBar && null != this.toolBar.Site && this.toolBar.Site.DesignMode)
			{
				return ;
			}

			// Items are walked backwards by index. Group buttons are cleared first so their own
			// removals are recorded before the group is.
			for ( int i = this.Count-1 ; i >= 0 ; i-- )
			{
				if (this[i] is TBButtonGroup)
				{
					TBButtonGroup tbbg = this[i] as TBButtonGroup ;
					tbbg.Buttons.Clear() ;
				}
				if ( this[i] is Infragistics.WebUI.UltraWebToolbar.TBObject )
				{
					this.sm.Remove(this[i] as TBObject) ;
				}
				if ( this[i] is Infragistics.WebUI.UltraWebToolbar.TBCustom )
				{
					this.sm.Remove(this[i] as TBCustom) ;
				}
			}
		}

		internal void setReferences(UltraWebToolbar bar) 
		{
			this.toolBar = bar ;
			
			for ( int i = 0; i < this.List.Count; i++ )
			{
				if ( this[i] is Infragistics.WebUI.UltraWebToolbar.TBObject )
				{
					((Infragistics.WebUI.UltraWebToolbar.TBObject)this[i]).parent = bar;
				}
				if (this[i] is Infragistics.WebUI.UltraWebToolbar.TBButtonGroup)
				{
					((Infragistics.WebUI.UltraWebToolbar.TBButtonGroup)this[i]).setReferences();
				}
			}
		}
	

	}
}
