namespace Infragistics.WebUI.UltraWebListbar
{
	using System;
	using System.Configuration;
	using System.Collections;
	using System.ComponentModel;
	using System.ComponentModel.Design;
	using System.Web;
	using System.Web.UI;
	using Infragistics.WebUI.Shared;

	/// <summary>
	/// <p class="body">Represents collection of UltraWebListbar Items objects.</p>
	/// </summary>
	/// <remarks>Use an instance of this class to insert/remove/access items in a group.</remarks>
	[ Serializable() ]
	public class Items : KeyedObjectCollectionBase, IStateManager, IEnumerable 
	{
		internal Group ownerGroup = null;
		private bool	_isTrackingViewState = false;
		private bool _saveAll = true;

		/// <summary>
		///  <p class="body">Class constructor.</p>
		///  <p class="body">Parameters: owner      -		The owning group.</p>
		/// </summary>
		public Items( Group owner ) 
		{
			this.ownerGroup = owner;
		}


		/// <summary>
		/// <p class="body">Returns or sets the specified item.</p>
		/// <p class="body">Sets an instance of the item at the specified index</p>
		/// <p class="body">Parameters: index      -		The index of the item whose properties you want to retrieve or modify.</p>
		/// <p class="body">If ithe index is out of range, rketurns null.</p>
		/// <p class="body">Setting this to null has no effect</p>
		/// </summary>
		public Item this[ int index ]
		{
			get 
			{
				// An index out of range returns null instead of throwing. Loops that compare
				// this[i].Key depend on staying inside Count.
				if (index >= base.Count || index  < 0)
					return null;
				return (Item)base.List[index];
			}
			set {}
		}

		/// <summary>
		/// <p class="body">Adds a new item.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: item		-		 An instance of the Item object of the Listbar, containing all info about the item.</p>
		/// </summary>
		public Item Add( Item item )
		{
			if( item == null )
				return null;


			item.ownerItems = this;			
			base.InternalAdd( item );
			return item;
		}


		/// <summary>
		/// <p class="body">Inserts a new item at the specified index.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: index	-	The 0-based index where the item will be inserted in the Items colection.</p>
		/// <p class="body">Parameters: item		-	 An instance of the Item object of the Listbar, containing all info about the item.</p>
		/// </summary>
		public Item Insert( int index, Item item )
		{
			if( item == null )
				return null;


			item.ownerItems = this;	
			base.InternalInsert( index, item );
			return item;
		}

		/// <summary>
		/// <p class="body">Creates a new item and adds it to the <see cref="Items"/> collection.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: text	-		Item's text.</p>
		/// </summary>
		public Item Add( string text )
		{
			return Add( new Item( text , "") );
		}	

		/// <summary>
		/// <p class="body">Creates a new item and adds it to the <see cref="Items"/> collection.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: text	-		Item's text.</p>
		/// <p class="body">Parameters: key  	-		Item's key.</p>
		/// </summary>
		public Item Add( string text , string key )
		{
			return Add( new Item( text , "", key ) );
		}	


		/// <summary>
		/// <p class="body">Creates a new item with the specified <see cref="Style"/> and adds it to the <see cref="Items"/> collection.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: text	-		Item's text.</p>
		/// <p class="body">Parameters: style  -		Item's style.</p>
		/// </summary>
		public Item Add( string text , Style style )
		{
			Item newItem = new Item( text , null, style );
			return Add( newItem );
		}


		/// <summary>
		/// <p class="body">Creates a new item and inserts it into the <see cref="Items"/> collection at the specified index.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: index	-	The 0-based index where the item will be inserted in the Items colection.</p>
		/// <p class="body">Parameters: text	-	Item's text.</p>
		/// </summary>
		public Item Insert( int index, string text )	
		{
			return Insert( index, text, null );
		}

		/// <summary>
		/// <p class="body">Creates a new item with the specified <see cref="Style"/> and inserts it into the <see cref="Items"/> collection at the specified index.</p>
		/// <p class="body">Returns an instance of the added item.</p>
		/// <p class="body">Parameters: index	-		The 0-based index where the item will be inserted in the Items colection.</p>
		/// <p class="body">Parameters: text	-		Item's text.</p>
		/// <p class="body">Parameters: style  -		Item's style.</p>
		/// </summary>
		public Item Insert( int index, string text , Style style )	
		{
			Item newItem = new Item( text , null, style );
			return Insert( index, newItem );
		}


		/// <summary>
		/// <p class="body">Deletes the spacified item from the collection.</p>
		/// <p class="body">Parameters: item		-		An instance of the Item object of the Listbar, containing all info about the item.</p>
		/// </summary>
		public void Remove( Item item )
		{ 
			base.InternalRemove( item );
		}

		/// <summary>
		/// <p class="body">Removes all items in the collection</p>
		/// </summary>
		public void Clear()
		{ 
			base.InternalClear();
		}

		/// <summary>
		/// 
		/// <p class="body">Returns the index of the specified item</p>
		/// <p class="body">Parameters: item  -		An instance of the Item object of the Listbar, containing all info about the item.</p>
		/// <p class="body">If the item is not found, retursn -1</p>
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		internal int index( Item item )
		{
			return List.IndexOf(item);
		}

		/// <summary>
		/// This method is called whenever an item is inserted
		/// into the collection and is being managed by a control.
		/// </summary>		
		protected override void OnInsertComplete(int i, object val)
		{
			((Item)val).ownerItems = this;
			// An item added after tracking starts is tracked and marked dirty, so all of its state
			// is saved on the next request and not only later changes.
			if( this._isTrackingViewState )
			{
				((IStateManager)val).TrackViewState();
				((Item)val).SetDirty();
				
			}
				
		}


		/// <summary>
		/// Returns true if the fields on the object cannot be modified by the user.
		/// </summary>
		public override bool IsReadOnly
		{
			get
			{
				return false;
			}
		}

	

		/// <summary>
		/// <p class="body">Returns an instance of the item with the spacified key.</p>
		/// <p class="body">Parameters: key		-		The key of the desired Item instance.</p>
		/// <p class="body">If an item with the spacified key is not found, returns null.</p>
		/// </summary>
		public Item FromKey(string key) 
		{
			int i;				
			for (i = 0; i < Count; i++) 
			{
				if (this[i].Key == key) 
					break;
			}
			
			// The loop ends with i == Count when no key matches, so this returns null in that
			// case.
			if (i >= Count || i  < 0)
					return null;
			return (Item)base.List[i];				
		}

		internal void setReferences()
		{
			for( int i = 0; i < this.List.Count; i++ )
			{
				this[ i ].ownerItems = this;
			}
		}

		/// <summary>
		/// Returns an enumerator for enumerating the items in the collection.
		/// </summary>				
		public IEnumerator GetEnumerator() 
		{
			return new ItemEnumerator(this);
		}


		private class ItemEnumerator : IEnumerator  
		{
			private Items theItems;
			private int location;

			/// <summary>
			///Constructor
			/// </summary>
			public ItemEnumerator(Items theItems) 
			{
				this.theItems = theItems;
				location = -1;
			}

			public bool MoveNext() 
			{
				location ++;
				// The enumerator takes no snapshot and reads Count live, so items added or removed
				// while enumerating change what it yields.
				if ( location >= theItems.Count ) 
					return false;
				else
					return true;
			}

			public object Current 
			{
				get 
				{
					if(location >= theItems.Count) 
						return null;
					else
						return theItems[location];
				}
			}

			public void Reset() 
			{
				location = -1;
			}
		}

		#region IStateManager Interface Implementaion

		bool IStateManager.IsTrackingViewState
		{ 
			get { return _isTrackingViewState; }
		}

		private void SwapItems( int indexA, int indexB )
		{
			Item tempObj = this[indexA];

			InnerList[indexA] = this[indexB];
			InnerList[indexB] = tempObj;
		}
		void IStateManager.LoadViewState( object savedState )
		{
			if( savedState == null ) 
				return;
	

			// first array is always the index array

			object[]  listOfStoredItems = savedState as object[];

			if( listOfStoredItems == null )
				return;

			// get the orignal count so we can remove extraneous items 
			int iStoredCount = listOfStoredItems.Length;

			// make a copy of the current collecion
			Item[] currItems = new Item[ base.Count ];
			for( int i = 0; i < base.Count; i++ )
				currItems[ i ] = (Item)this[i];


            Queue newItemQueue = new Queue();
            Queue currentItemQueue = new Queue();
            
            // add more items to the collection if needed
			
			while( base.Count < iStoredCount )
			{
                Item setItem = new Item(); 
                Add( setItem );
                currentItemQueue.Enqueue( setItem );
			}

			// Each stored entry is a Pair of the item's old position (or -1 when it had none) and
			// its saved state. An item with an old position is moved back into slot i from the
			// snapshot taken before any items were added, so moves between requests are replayed.
			for( int i = 0; i < iStoredCount; i++  )
			{				
				Pair idxPair = (Pair)listOfStoredItems[i];

				int   oPos    = ( idxPair.First is int ? (int)idxPair.First : -1 );
				object stateObj = idxPair.Second;

				if ( oPos > -1 )
				{
				
					// The old position is checked against the snapshot length so that a stale index
					// past the snapshot cannot throw; in that case the item already at slot i keeps the
					// state.
					if( oPos != i && oPos < currItems.Length)
					{
						InnerList[i] = currItems[ oPos ];
              
					}
					((IStateManager)this[i]).LoadViewState( stateObj );
				}
				else
				{					
					// An entry with no old position was added after tracking began, so its slot
					// and state wait until all moved items are placed.
					newItemQueue.Enqueue( new Pair( i, stateObj ) );
				}
			}

		
			// 	get the queue counts and then create the synch'ed lists

			Item newItem;

			// Every queued state needs an item of its own. Items padded onto the end above are
			// used first, and more are made only when those run out. For example, with 2 padded
			// items and 3 new entries, one more item is created here.
			while( currentItemQueue.Count < newItemQueue.Count )
				{
					newItem = new Item();
					if ( this._isTrackingViewState )
						((IStateManager)newItem).TrackViewState();

					currentItemQueue.Enqueue( newItem );
				}

				// finish up the new items

				while ( newItemQueue.Count > 0 )
				{
	
					Pair pairObj = newItemQueue.Dequeue() as Pair;

					int   pos      = ( pairObj.First is int ? (int)pairObj.First : -1 );
					object stateObj = pairObj.Second;


                    newItem = currentItemQueue.Dequeue() as Item;

					// A new item overwrites slot pos. Any item that sat there and was not moved
					// elsewhere drops out of the list.
					InnerList[ pos ] = newItem;

					((IStateManager)newItem).LoadViewState( stateObj );					
					
				}

			// if there are extra items in the list then remove them
			int removeCount = base.Count - iStoredCount;
			if ( removeCount > 0 )
			{
				for ( ; removeCount > 0 ; removeCount-- )
					base.RemoveAt(base.Count-1);
			}

			
		}

		// track the view state of the collection

		void IStateManager.TrackViewState()
		{
			// This returns early on a repeated call, since a second pass would add the same keys
			// to IndexTable again and throw.
			if( this._isTrackingViewState )
				return;
			
			this._isTrackingViewState = true;
			
			// track all the objects in the collection
			
			foreach( Item item in this.InnerList )
			{
				((IStateManager)item).TrackViewState();	
                // save off the reference and the previous position
                this.IndexTable.Add( item, item.Index );
			}	

		}	

		private Hashtable indexTable = null;

		/// <summary>
		/// Returns the hash table being used to track the old position in the list.
		/// </summary>
		
		private Hashtable IndexTable
		{ 
			get
			{
				if ( null == indexTable )
					indexTable = new Hashtable();

				return indexTable;
			} 
		}
			
		object IStateManager.SaveViewState()
		{
			if ( _saveAll )
			{				
				// If there are no items then don't save off any state.
				if ( this.InnerList.Count == 0 )	
					return null;

				object[] currentState = new object[ base.Count ];

				for (int idx = 0; idx < base.Count; idx++ )
				{
                    Item itemInError = (Item)base.List[idx];
					object savedState = ((IStateManager)itemInError).SaveViewState();

					// An item missing from IndexTable, such as one added after tracking started,
					// is saved with -1. On load that marks it as new rather than moved.
					int oldIdx = this.IndexTable[itemInError] is int ? (int)this.IndexTable[itemInError] : -1;
					currentState[idx] = new System.Web.UI.Pair( oldIdx, savedState );
				}

				if ( currentState.Length  > 0 )
					return currentState;
				else
					return null;
			}

			return null;

		}
		#endregion IStateManager Interface Implementaion





	}
}
