#region Using directives

using System;
using System.Windows.Forms;
using System.Collections;
using System.Data;
using System.ComponentModel;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using System.Runtime.Serialization;

using Infragistics.Win.Design;
using System.Drawing.Design;

#endregion

namespace Infragistics.Win
{
	#region BindableValueList Class

	/// <summary>
	/// Represents an object that provides a bindable collection of <see cref="ValueListItem"/> objects.
	/// </summary>
    /// <remarks>
    /// <p class="body">
    /// The <b>BindableValueList</b> control provides the ability to bind the items of the <see cref="ValueList"/> to another list of objects.
    /// Set the <see cref="DataSource"/> to an <see cref="System.Collections.IList">IList</see> implmentation which has the collection of
    /// objects to which you want to bind. The <see cref="ValueListItem"/>s in the <b>BindableValueList</b> are bound to the elements in this list.
    /// Set the <see cref="DisplayMember"/> property to a propert of the object in the <b>DataSource</b> list which you want to display
    /// for that object (otherwise the result of ToString() method on the object is displayed). Similarly set the <see cref="ValueMember"/>
    /// property to the property in the object in the <b>DataSource</b> list which to <see cref="Infragistics.Win.Misc.UltraCombo.Value">UltraCombo.Value</see> 
    /// to when that element is selected.
    /// </p>
    /// </remarks>
	[Serializable()]
	public class BindableValueList : ValueList
	{
	
		#region Constructors

		/// <summary>
		/// BindableValueList Constructor.
		/// </summary>
		public BindableValueList() : base()
		{
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="bindingContextControl">The control used for resolving the <see cref="BindingContext"/></param>
		public BindableValueList( object dataSource, System.Windows.Forms.Control bindingContextControl ) : this( dataSource, string.Empty, string.Empty, string.Empty, bindingContextControl )
		{
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="dataMember">The data Member.</param>
		/// <param name="bindingContextControl">The control used for resolving the <see cref="BindingContext"/></param>
		public BindableValueList( object dataSource, string dataMember, System.Windows.Forms.Control bindingContextControl ) : this( dataSource, dataMember, string.Empty, string.Empty, bindingContextControl )
		{
		}

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="displayMember">The display Member.</param>
		/// <param name="valueMember">The value Member.</param>
		/// <param name="bindingContextControl">The control used for resolving the <see cref="BindingContext"/></param>
		public BindableValueList( object dataSource, string dataMember, string displayMember, string valueMember, Control bindingContextControl )
		{
			// Every argument, including the empty-string members from the shorter overloads, must
			// be non-null; nulls fail here before any field is assigned.
			this.ThrowIfNull(dataSource, "dataSource");
			this.ThrowIfNull(dataMember, "dataMember");
			this.ThrowIfNull(displayMember, "displayMember");
			this.ThrowIfNull(valueMember, "valueMember");
			this.ThrowIfNull(bindingContextControl, "bindingContextControl");

			// Fields are assigned directly, bypassing the property setters, so no change
			// notification is raised during construction; the source marks the items dirty.
			this.SetDataSource( dataSource, false );
			this.dataMember = dataMember;
			this.displayMember = displayMember;
			this.valueMember = valueMember;
			this.bindingContextControl = bindingContextControl;
		}
		#region Obsolete
#pragma warning disable 1591
		[EditorBrowsable( EditorBrowsableState.Never ), Browsable( false )]
		public BindableValueList( int id ) : base( id ) 
		{
		}
#pragma warning restore 1591

		#endregion

        #region Constructor, Protected
        internal BindableValueList( AppearancesCollection appearances, string key ) : base( appearances, key ) 
        {
        }
        #endregion

		#region OnDeserialization

		/// <summary>
		/// Constructor. Implements the ISerializable interface. Called during deserialization to deserialize the object.
		/// </summary>
		/// <param name="info">Serialization information.</param>
		/// <param name="context">Streaming context.</param>
		protected BindableValueList( SerializationInfo info, StreamingContext context ) : base(info, context)
		{
		}
		#endregion

		#endregion Constructors

		#region Private Vars

		/// <summary>
		/// Set whenever binding inputs change; the next VerifyItems call then rebuilds the items
		/// through Bind.
		/// </summary>
		private bool boundItemsAreDirty;
		/// <summary>
		/// Re-entrancy guard: Bind can cause list notifications or item reads that would call Bind
		/// again.
		/// </summary>
		private bool isInBindMethod;
		private object dataSource;
		private string dataMember;
		private string displayMember;
		private string valueMember;
		/// <summary>
		/// The BindingContext cached by querying the control
		/// </summary>
		private BindingContext bindingContextFromControl; 
		/// <summary>
		/// The CurrencyManager corresponding to the data source.
		/// </summary>
		private CurrencyManager currencyManager;
		private Control bindingContextControl;
		private BindingContext bindingContextExternal;

		private PropertyDescriptorCollection propertyDescriptors;
		#endregion Private Vars

		#region Events
        /// <summary>
        /// Occurs after a <see cref="ValueListItem"/> has been populated in the ValueList.
        /// </summary>
        /// <seealso cref="InitializeDataItem"/>
        /// <seealso cref="InitializeDataItemEventArgs"/>
		public event InitializeDataItemHandler InitializeDataItem;
		#endregion

		#region Public Methods
		/// <summary>
		/// Refreshes the items in the <b>BindableValue.</b>
		/// </summary>
		public void RefreshDataItems()
		{
			if (this.BindingContextResolved == null)
			{
				// Checked first because the currency manager, and so any binding, cannot be
				// resolved without a binding context.
				throw new InvalidOperationException(SR.GetString("LE_BindableValueList_SetDataBinding_NoBindingContext"));
			}
			if (!this.IsBound)
			{
				throw new InvalidOperationException(SR.GetString("LE_BindableValueList_RefreshDataItems_NotBound"));
			}

			// Marking dirty also drops the cached currency manager, binding context and property
			// descriptors, so Bind rereads them all.
			this.BoundItemsAreDirty = true;
			this.Bind();
		}

		/// <summary>
		/// Initializes the <b>BindableValueList.</b>
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="dataMember">The data member.</param>
		/// <remarks>Use SetDataBinding to set the data member and data source of an object.</remarks>
		/// <exception cref="System.InvalidOperationException">Could not resolve a BindingContext. Either the BindingContextControl or BindingContext properties need to be set.</exception>
		public void SetDataBinding( object dataSource, string dataMember )
		{
			if ( this.BindingContextResolved == null )
			{
				throw new InvalidOperationException(SR.GetString("LE_BindableValueList_SetDataBinding_NoBindingContext"));
			}

			// DataMember is set before DataSource so the source setter leaves a consistent pair;
			// both setters mark the items dirty.
			this.DataMember = dataMember;
			this.DataSource = dataSource;

			this.Bind();
		}

		/// <summary>
		/// Initializes the <b>BindableValueList.</b>
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="dataMember">The data member.</param>
		/// <param name="bindingContext">The <see cref="System.Windows.Forms.BindingContext"/> to use.</param>
		public void SetDataBinding( object dataSource, string dataMember, System.Windows.Forms.BindingContext bindingContext )
		{
			// Setting an external context takes precedence over BindingContextControl when the
			// context is resolved.
			this.BindingContext = bindingContext;

			this.SetDataBinding( dataSource, dataMember );
		}


		/// <summary>
		/// Initializes the <b>BindableValueList.</b>
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="dataMember">The data Member.</param>
		/// <param name="bindingContextControl">The control used for resolving the <see cref="BindingContext"/>.</param>
		public void SetDataBinding( object dataSource, string dataMember, System.Windows.Forms.Control bindingContextControl )
		{
			this.BindingContextControl = bindingContextControl;

			this.SetDataBinding( dataSource, dataMember );
		}
		#endregion Public Methods

		#region Internal Methods

		internal object GetBoundDataValue( ValueListItem item )
		{
			return this.GetBoundValueHelper( item, this.ValueMember );
		}

		internal string GetBoundDisplayText( ValueListItem item )
		{
			// Returns null when there is no display value, so callers can tell "no value" from an
			// empty string.
			object temp = this.GetBoundValueHelper( item, this.DisplayMember );

			if ( temp != null )
				return temp.ToString();
	
			return null;
		}
		#endregion Internal Methods

		#region Protected Methods
		/// <summary>
		/// Invoked when the object is being disposed of.
		/// </summary>
		protected override void OnDispose()
		{
			// Only component data sources are detached here, which also removes the Disposed
			// handler added in SetDataSource.
			base.OnDispose ();

			// Unhooks from the bound list so its ListChanged events no longer reach this disposed
			// object.
			this.HookDataSourceEvents( false );

			if (this.DataSource is IComponent)
				this.SetDataSource(null, false);
		}

        /// <summary>
        /// Invoked after an item has been added to the <see cref="ValueListItemsCollection"/> and is used to initialization.
        /// </summary>
        /// <param name="e">The event arguments.</param>
        /// <seealso cref="InitializeDataItem"/>
        /// <seealso cref="InitializeDataItemEventArgs"/>
		protected virtual void OnInitializeDataItem( InitializeDataItemEventArgs e )
		{
			if (this.InitializeDataItem != null)
				this.InitializeDataItem(this, e);
		}

		/// <summary>
		/// Verifies the <see cref="ValueListItem"/>s collection.
		/// </summary>
		protected override void VerifyItems() 
		{
			// Lazy rebuild: list changes only set the flag, and the items are rebuilt the next
			// time they are checked.
			if (this.BoundItemsAreDirty)
				this.Bind();
		}
		#endregion Protected Methods

		#region Private Methods

		private void Bind()
		{
			// Skipped in the designer, after disposal, and on re-entry; in all three cases the
			// dirty flag is still left set.
			if (this.isInBindMethod || this.Disposed || this.IsDesignTime)
				return;

			try
			{
				this.isInBindMethod = true;

				// Unhooked before rebuilding so changes made while rebuilding do not raise
				// OnBindingListChanged; it is hooked again at the end.
				this.HookDataSourceEvents(false);

				if ( this.DataSource != null )
				{
					CurrencyManager cm = CurrencyManager;
					// Returns early without clearing the items; the finally block still clears the
					// dirty flag.
					if ( cm == null )
						return;

					ArrayList newVlis = this.ValueListItems.UnsortedItems;
					ArrayList newItems = new ArrayList( );

					IList ds = cm.List;
					if ( ds != null )
					{
						// Maps each bound object to its existing item so items, and their
						// appearance and tag, survive a rebind. DataRowView is unwrapped to its
						// DataRow because a new view object may wrap the same row.
						Hashtable dataValueToVliMap = new Hashtable( ds.Count );

						// Build data value to vli map
						// 
						foreach ( ValueListItem vli in this.ValueListItems )
						{
							object lo = vli.ListObject;
							if ( lo is System.Data.DataRowView )
								lo = ((System.Data.DataRowView)lo).Row;

							// Null and DBNull list objects are skipped, and duplicates keep the
							// first item found, since Hashtable.Add throws on a repeated key.
							if ( null != lo && !( lo is System.DBNull ) && ! dataValueToVliMap.ContainsKey( lo ) )
								dataValueToVliMap.Add( lo, vli );
						}

						newVlis.Clear( );
						foreach ( object o in ds )
						{

							// Unwrapped the same way as the map keys so lookups match; the
							// unwrapped row is used only as a key.
							object lo = o is System.Data.DataRowView ? ((System.Data.DataRowView)o).Row : o;

							ValueListItem newVli = null;
							if ( null != lo )
								newVli = dataValueToVliMap[ lo ] as ValueListItem;

							if ( null == newVli )
							{
								newVli = new ValueListItem( this );
								// Only items created here are recorded, so InitializeDataItem
								// fires for new items and not for reused ones.
								newItems.Add( newVli );
							}

							// Set the ListObject on the newly created or an exisitng VLI
							// to the current object in the list from the bound list.
							// 
							newVli.SetListObject( o );

							newVlis.Add( newVli );

							// Remove the VLI that is still in use so that only the VLIs
							// that are no longer in use remain to be disposed off.
							// 
							this.ValueListItems.RemoveInternal( newVli );
						}

						foreach ( ValueListItem vli in this.ValueListItems )
						{
							// The selection is cleared before the item is disposed so it never
							// refers to a disposed item.
							if ( vli == this.SelectedItem )
								this.SelectedIndex = -1;

							if ( null != vli && ! vli.Disposed )
								vli.Dispose( );
						}
					}

					// The surviving and new items replace the old contents in source order, then
					// are sorted by the list's sort style.
					this.ValueListItems.ClearInternal( );
					this.ValueListItems.AddRangeInternal( newVlis );
					// Sort the items.
					//
					this.ValueListItems.SortItems( );

					// force the resync because we may have just cleared our item controller
					this.forceLoadCombo = true;
					// Contents are resynced before InitializeDataItem runs, so handlers see the
					// rebuilt list.
					this.ReSyncContents( );

					foreach ( ValueListItem vli in newItems )
					{
						this.OnInitializeDataItem( new InitializeDataItemEventArgs( vli ) );
					}

					this.HookDataSourceEvents(true);

					// Raised only after a successful rebind with a non-null source; the else
					// branch clears the items with no such event.
					this.OnListChanged( new ValueListChangedEventArgs( ) );
				}
				else
				{
					this.ValueListItems.Clear();
				}
			}
			finally
			{
				// Runs even on the early return or an exception, so a failed bind is not retried
				// until something marks it dirty again.
				this.isInBindMethod = false;
				this.BoundItemsAreDirty = false;
			}
		}

		private object GetBoundValueHelper( ValueListItem item, string propertyName )
		{
			if ( item == null )
				return null;

			// Brings the items up to date first, so an item dropped by a pending rebind yields
			// null instead of a stale value.
			this.VerifyItems();

			if ( !this.ValueListItems.Contains( item ) )
				return null;

			if ( propertyName == null )
				propertyName = string.Empty;

			// An unknown or empty member name falls back to the first usable property. For
			// example, a DisplayMember of "" on a list of strings uses the value descriptor, which
			// yields the string itself.
			PropertyDescriptor pd = this.PropertyDescriptors[ propertyName ];
			if ( null == pd && this.PropertyDescriptors.Count > 0 )
				pd = this.PropertyDescriptors[ 0 ];

			if ( null == pd || null == item.ListObject )
				return null;

			return pd.GetValue( item.ListObject );
		}

		private void HookDataSourceEvents( bool attach )
		{
			// We need to hook the IBindingList (if available) to catch
			// any item changed, added or removed
			//
			CurrencyManager cm = this.CurrencyManager;

			if ( cm == null )
				return;

			// Only IBindingList sources report changes; a plain IList is picked up only on an
			// explicit refresh or rebind.
			IBindingList bl = cm.List as IBindingList;

			if ( bl == null )
				return;


			if (attach)
				bl.ListChanged += new ListChangedEventHandler(this.OnBindingListChanged);
			else
				bl.ListChanged -= new ListChangedEventHandler(this.OnBindingListChanged);
		}

		private PropertyDescriptor ItemPropertyDescriptorCreator( Type type, string name )
		{
			return new ValuePropertyDescriptor( type, name );
		}

		private void OnBindingListChanged( object sender, ListChangedEventArgs e )
		{
			switch ( e.ListChangedType )
			{
				case ListChangedType.ItemAdded:
					this.BoundItemsAreDirty = true;
					break;
				case ListChangedType.ItemChanged:
					// An edited item marks the list dirty only when sorted, because the item's
					// place in the order may change. Unsorted items read values live from
					// ListObject.
					if ( ValueSortStyle.None != this.SortStyle )
					{
						this.BoundItemsAreDirty = true;
					}
					break;
				case ListChangedType.ItemDeleted:
					this.BoundItemsAreDirty = true;
					break;
				case ListChangedType.ItemMoved:
					this.BoundItemsAreDirty = true;
					break;
				case ListChangedType.PropertyDescriptorAdded:
				case ListChangedType.PropertyDescriptorDeleted:
				case ListChangedType.PropertyDescriptorChanged:
					this.BoundItemsAreDirty = true;
					break;
				case ListChangedType.Reset:
					this.BoundItemsAreDirty = true;
					break;
			}

		}

		private void SetDataSource( object value, bool notify )
		{
			// Compared by reference, so assigning the same source again does not clear or rebind.
			if ( this.dataSource == value )
				return;

			if  ( this.dataSource != null && this.dataSource is IComponent )
				((IComponent)this.dataSource).Disposed -= new EventHandler(this.OnDataSourceDisposed);

			if (this.dataSource != null)
			{
				
				// The items are cleared at once only when the new source is null or not an IList;
				// otherwise they stay until the lazy rebind, so existing items can be reused.
				if (value == null || !(value is IList) )
				{
					this.ValueListItems.ClearInternal();
					this.ValueListItems.UnsortedItems.Clear();

					// force the resync because we may have just cleared our item controller
					this.forceLoadCombo = true;
					this.ReSyncContents( );

					// since the data source is no longer the same then set the 
					// selected item to null
					this.SelectedIndex = -1;
				}	
			}
			
			this.dataSource = value;
			// Also drops the cached currency manager, which was keyed on the old source.
			this.BoundItemsAreDirty = true;
			
			if  ( this.dataSource != null && this.dataSource is IComponent )
				((IComponent)this.dataSource).Disposed += new EventHandler(this.OnDataSourceDisposed);

			if (notify)
                this.NotifyPropChange( BindableValueListPropertyID.DataSource );
		}
		
		private void OnDataSourceDisposed(object sender, EventArgs e)
		{
			// A disposed source resets the binding; this throws InvalidOperationException if no
			// binding context can be resolved by then.
			this.SetDataBinding(null, null);
		}
		#endregion Private Methods

		#region Validation Methods

		private void ThrowIfNull(object argument, string argName)
		{
			if ( argument == null )
				throw new ArgumentNullException(argName);
		}
		#endregion Validation Methods

		#region Properties

		#region Public Properties
		/// <summary>
		/// Gets or sets the binding context to be used for obtaining the currency manager if not set then the <see cref="BindingContextControl"/>s binding context is used.
		/// </summary>
		public System.Windows.Forms.BindingContext BindingContext
		{
			get { return this.bindingContextExternal; }
			set
			{
				if ( this.bindingContextExternal == value )
					return;

				this.bindingContextExternal = value;

				// The currency manager comes from the context, so a new context requires a rebind.
				this.BoundItemsAreDirty = true;
				this.NotifyPropChange( BindableValueListPropertyID.BindingContext );
			}
		}

		/// <summary>
		/// Gets or sets the control used to determing the <see cref="BindingContext"/>.
		/// </summary>
		/// <remarks>
		/// <p class="body">Setting this property to an object which does not support a BindingContext will cause an exception.</p>
		/// </remarks>
		public System.Windows.Forms.Control BindingContextControl
		{
			get { return this.bindingContextControl; }
			set
			{
				if (this.bindingContextControl == value)
					return;

				this.bindingContextControl = value;

				//reevaluate the binding since we no longer have the same binding context
				if (this.BindingContext == null)
					this.BoundItemsAreDirty = true;

                this.NotifyPropChange( BindableValueListPropertyID.BindingContextControl );
			}
		}

		/// <summary>
		/// The name of the list or navigation path to use from the DataSource.
		/// </summary>
		public string DataMember
		{
			get { return this.dataMember; }
			set 
			{
				if (this.dataMember == value )
					return;

				this.dataMember = value;
				this.BoundItemsAreDirty = true;

                this.NotifyPropChange( BindableValueListPropertyID.DataMember );
			}
		}

		/// <summary>
		/// Gets or sets the data source (<see cref="System.Collections.IList">IList</see> implementation) that the <see cref="BindableValueList"/> object is bound to.
		/// </summary>
		/// <exception cref="System.InvalidOperationException">Could not resolve a BindingContext. Either the BindingContextControl or BindingContext properties need to be set.</exception>
		public object DataSource
		{
			get { return this.dataSource; }
			set
			{												
				this.SetDataSource( value, true );
			}
		}

		/// <summary>
		/// The name of the property used to populate the display text of each <see cref="ValueListItem"/>
		/// </summary>
		/// <remarks>
		/// The <b>DisplayMember</b> specifies the display text of a <b>ValueListItem</b> based on the property value from the object that is in the list.
		/// </remarks>
		public string DisplayMember
		{
			get { return this.displayMember; }
			set 
			{
				if (this.displayMember == value )
					return;

				this.displayMember = value;

                // No rebind is needed; bound items read DisplayMember on each access through
                // GetBoundDisplayText.
                this.NotifyPropChange( BindableValueListPropertyID.DisplayMember );
            }																					
		}

		/// <summary>
		/// Gets whether the list is synchronized with its data source.
		/// </summary>
		public override bool IsBound
		{
			// Resolving the context here can also reset the cached currency manager when a control
			// context is first picked up.
			get { return this.DataSource != null && this.BindingContextResolved != null; }
		}

		/// <summary>
		/// The name of the property used to populate the value of each <see cref="ValueListItem"/> 
		/// </summary>
		/// <remarks>
		/// The <b>ValueMember</b> specifies the value of a <b>ValueListItem</b> based on the property value from the object that is in the list.
		/// </remarks>
		public string ValueMember
		{
			get { return this.valueMember; }
			set 
			{
				if (this.valueMember == value )
					return;

				this.valueMember = value;

                this.NotifyPropChange( BindableValueListPropertyID.ValueMember );
			}
		}
		#endregion Public Properties

		#region Private Properties

		private BindingContext BindingContextResolved
		{
			get
			{
				if ( this.bindingContextExternal != null )
					return this.bindingContextExternal;

				// Cached on first use; it is cleared again whenever the items are marked dirty, so
				// a control's new context is picked up then.
				if ( null == this.bindingContextFromControl && null != this.BindingContextControl )
				{
					this.bindingContextFromControl = this.bindingContextControl.BindingContext;

					// if we have a binding context from a conrol but didn't before then 
					// we should check if our currency manger is still valid.
					this.currencyManager = null; 
				}
				
				return this.bindingContextFromControl;
			}
		}

		private bool BoundItemsAreDirty
		{
			get { return this.boundItemsAreDirty; }
			set
			{
				this.boundItemsAreDirty = value;

				if ( this.boundItemsAreDirty )
				{
					// Caches are dropped whenever the items are marked dirty; clearing the flag
					// leaves them intact.
					this.currencyManager = null; 
					this.bindingContextFromControl = null;
					this.propertyDescriptors = null;
				}
			}
		}

		private CurrencyManager CurrencyManager
		{
			get
			{									
				if ( this.currencyManager == null )
				{
					BindingContext context = this.BindingContextResolved;

					if ( context != null && this.DataSource != null )
						this.currencyManager = context[this.DataSource, this.DataMember] as CurrencyManager;
				}

				return this.currencyManager;
			}
		}

		private bool IsDesignTime
		{
			get { return this.BindingContextControl != null && this.BindingContextControl.Site != null && this.BindingContextControl.Site.DesignMode; }
		}

		private PropertyDescriptorCollection PropertyDescriptors
		{
			get
			{
				if (null == this.propertyDescriptors)
					this.propertyDescriptors = new PropertyDescriptorCollection(new PropertyDescriptor[0]);

				// An empty collection is filled again on each access, so a source that exposes no
				// properties is queried every time.
				if (0 == this.propertyDescriptors.Count && null != this.CurrencyManager)
				{
					PropertyDescriptorCollection props;
					props = DataBindingUtils.GetItemProperties(this.CurrencyManager, new DataBindingUtils.ValuePropertyDescriptorCreator( ItemPropertyDescriptorCreator ) );

					foreach (PropertyDescriptor pd in props)
					{
						// List-valued properties are excluded, except arrays, so they are never
						// used as display or value members.
						if ( ! typeof( IList ).IsAssignableFrom( pd.PropertyType )|| typeof( Array ).IsAssignableFrom( pd.PropertyType ) )
							this.propertyDescriptors.Add(pd);
					}
				}
				return this.propertyDescriptors;
			}
		}
		#endregion Private Properties

		#endregion Properties

        #region ValuePropertyDescriptor
        private class ValuePropertyDescriptor : ValuePropertyDescriptorBase
		{
			internal ValuePropertyDescriptor( Type type, string name ) : base( type, name )
			{
			}

			public override bool IsReadOnly
			{
				get { return false; }
			}

			/// <summary>
			/// Writes are ignored even though IsReadOnly is false, so bound values cannot be
			/// changed through this descriptor.
			/// </summary>
			public override void SetValue(object component, object value)
			{
			}
		}
        #endregion //ValuePropertyDescriptor
    }

	#endregion // BindableValueList Class
}
