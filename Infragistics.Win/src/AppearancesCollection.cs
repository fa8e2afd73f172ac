#region Using directives

using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.Serialization;

using Infragistics.Shared;
using Infragistics.Shared.Serialization;

#endregion

namespace Infragistics.Win
{		
	/// <summary>
	/// A collection of Appearance objects.
	/// </summary>
	[ Serializable() ]
    [ListBindable(BindableSupport.No)]
	public class AppearancesCollection : KeyedSubObjectsCollectionBase, ISerializable, ICloneable, System.Collections.IList
	{
		#region Constructors

		/// <summary>
		/// Create an instance of AppearancesCollection.
		/// </summary>
        public AppearancesCollection( IImageListProvider imagelistProvider )
		{			
			// The provider may be null here. Initialize supplies it later for shared collections.
			this.imagelistProvider = imagelistProvider;
		}

		/// <summary>
		/// Create an instance of AppearancesCollection with the minimum
		/// internal storage capacity specified.
		/// </summary>
		/// <param name="initialCapacity">The initial capacity.</param>
		public AppearancesCollection( IImageListProvider imagelistProvider, int initialCapacity )
		{			
			this.imagelistProvider = imagelistProvider;

			// Reported to the base storage through InitialCapacity.
			this.initialCapacity = initialCapacity;
		}

        /// <summary>
        /// Used by controls that need to initialize the collection with
        /// an imagelist provider after instantiation. This is needed for
        /// shared AppearancesCollections
        /// </summary>
        /// <param name="imagelistProvider"></param>
        public void Initialize( IImageListProvider imagelistProvider )
        {
            this.imagelistProvider = imagelistProvider;
        }
		#endregion Constructors

		#region Private members .................................................
        private int initialCapacity = 10;
        private IImageListProvider imagelistProvider = null;
        #endregion Private members

		#region Public properties ...............................................

        /// <summary>
        /// Returns the IImageListProvider used to resolve appearance image lists.
        /// </summary>
        [ Browsable(false)]
        [ EditorBrowsable(EditorBrowsableState.Advanced)]
        [ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
        public IImageListProvider ImagelistProvider
        {
            get
            {
                return this.imagelistProvider;
            }
        }

		#endregion Public properties

		#region Public methods ...................................................

		/// <summary>
		/// Clone the object
		/// </summary>
		/// <returns>A new object with the same settings</returns>
		public object Clone()
		{
			// The clone's capacity is at least 10. Every item is cloned, so the clone shares no
			// Appearance objects with this collection, only the image list provider.
			AppearancesCollection clone = new AppearancesCollection( this.imagelistProvider, Math.Max( this.initialCapacity, 10 ) );

			for ( int i=0; i<this.Count; i++ )
			{
				clone.AddAppearanceHelper( (Appearance)((ICloneable)this[i]).Clone( ) );
			}

			return clone;
		}


        /// <summary>
        /// Clone and append contents of the source appearances collection to this collection.
        /// </summary>
        /// <param name="source"></param>
        public void CloneAndAppendContents( AppearancesCollection source )
        {
			for ( int i = 0; i < source.Count; i++ )
			{
				// Uses Clone(true) for each source item. The source collection is left unchanged.
				// A null source throws NullReferenceException.
				this.AddAppearanceHelper(source[i].Clone(true));
			}
        }

		internal int GetUniqueAppearanceID()
		{
			// Starts from the tick count and probes upward until an ID is unused. For example,
			// tick 500 tries 501, then 502 and so on. 0 and int.MaxValue restart the probe at 1,
			// and each probe is a linear scan of the items.
			int id = unchecked( Environment.TickCount );

			while ( true )
			{
				if ( id == 0 || id == int.MaxValue )
					id = 1;
				else
					id++;

				if ( null == this.GetAppearanceFromInternalID( id ) )
					break;
			}

			return id;
		}

		internal Appearance GetAppearanceFromInternalID( int id )
		{
			// Linear scan that returns the first item with that ID, or null if none has it.
			for ( int i = 0; i < this.Count; i++ )
			{
				if ( id == this[i].InternalID )
					return this[i];
			}

			return null;
		}
		#endregion Public methods 
	
		#region Serialization and Deserialization
		
		// Used in serialization and deserialization
		//
		/// <summary>
		/// Create an instance of AppearancesCollection.
		/// </summary>
		protected AppearancesCollection( SerializationInfo info, StreamingContext context ) 
		{
			SerializationInfoEnumerator infoEnumerator = info.GetEnumerator();
	
			while ( infoEnumerator.MoveNext() )
			{
				SerializationEntry entry = infoEnumerator.Current;

				// Items are recognized by their type, not their entry name. They are added in the
				// order the entries were written, which is index order from GetObjectData.
				if ( entry.ObjectType == typeof(Appearance) || entry.ObjectType.IsSubclassOf( typeof(Appearance) ) )
				{
					Appearance item = (Appearance)Utils.DeserializeProperty( entry, typeof(Appearance), null );
					if ( item != null )
						this.Add( (object)item );
					continue;
				}

				switch ( entry.Name )
				{
					case "Count":
                        // added "Math.max" to the deserialize call because the collection will throw an error if it grows past it's initial capacity
                        //
                        this.initialCapacity = System.Math.Max(this.initialCapacity, (int)Utils.DeserializeProperty(entry, typeof(int), this.initialCapacity));
						break;

					case "Tag":
						this.DeserializeTag( entry );			
						break;
				}
			}
		}

		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// Count is written before the items, so the constructor raises the capacity before its
			// first Add.
			Utils.SerializeProperty( info, "Count", this.Count );
	
			for ( int i = 0; i<this.Count; i++ )
			{
				Utils.SerializeProperty( info, i.ToString(), this[i] );
			}

			this.SerializeTag( info );

			// Data from derived classes is added last, after the items and Tag.
			GetObjectData( info, context );			
		}

		#endregion // Serialization and Deserialization

		#region IList Related Implementation
		
		
		// Implementing IList
		//
		/// <summary>
		/// Returns true if the collection is read-only.
		/// </summary>	
		public override bool IsReadOnly { get { return false; } }
		
		object System.Collections.IList.this[int index]
		{
			get { return GetItem(index); }
			// The value is validated before anything is removed, so a non-Appearance throws
			// ArgumentException and leaves the list unchanged. Otherwise the old item is detached
			// and the new one is inserted at the same index.
			set
			{
				Appearance temp = this.GetAppearanceFromObject(value);
				this.RemoveAt(index);
				this.InsertAppearanceHelper(index, temp);
			}
		}

		/// <summary>
		/// Returns true if the collection has a fixed-size.
		/// </summary>	
		public bool IsFixedSize { get { return false; } }

		/// <summary>
		/// Adds an Appearance object to the collection.
		/// </summary>
		/// <param name="value">The Appearance to add.</param>
		/// <returns>The index of the added Appearance.</returns>
		public int Add(object value)
		{
			// A value that is not an Appearance throws ArgumentException.
			return this.AddAppearanceHelper(this.GetAppearanceFromObject(value));
		}

		void System.Collections.IList.Remove(object value)
		{
			this.Remove(this.GetAppearanceFromObject(value));
		}

		/// <summary>
		/// Removes the element at the specified index.
		/// </summary>
		/// <param name="index">The index of the element to remove.</param>
		public void RemoveAt(int index)
		{
			// An index out of range fails in the indexer before anything is removed.
			this.Remove(this[index]);
		}

		private Appearance GetAppearanceFromObject(object value)
		{
			Appearance temp = value as Appearance;
			if ( null == temp )
				throw new ArgumentException(Shared.SR.GetString("LE_ArgumentException_3"));
			return temp;
		}

		void System.Collections.IList.Insert(int index, object value)
		{
			this.InsertAppearanceHelper(index, this.GetAppearanceFromObject(value));
		}

		/// <summary>
		/// Inserts an Appearance into the collection at the specified index.
		/// </summary>
		/// <param name="value">The Appearance to add to the array.</param>
		/// <param name="index">The position to insert.</param>
		public void Insert(int index, Appearance value)
		{
			this.InsertAppearanceHelper(index, this.GetAppearanceFromObject(value));
		}


		/// <summary>
		/// Returns the Appearance at the specified location. 
		/// </summary>
		/// <param name="index">The desired location in the array.</param>
		/// <value>Appearance</value>
		/// <returns>The Appearance at the specified location.</returns>
		public Appearance this[int index]
		{
			get
			{
				return (Appearance)base.GetItem(index);
			}
		}
		
		/// <summary>
		/// Indexer to locate an item by its name (case insensitive search).
		/// </summary>
		public Appearance this[string key]
		{
			get
			{
				return (Appearance)base.GetItem( key );
			}
		}

		#endregion IList Related Implementation

		#region Collection Members

		#region Add

		/// <summary>
		/// Adds a new Appearance object to the collection.
		/// </summary>		
		/// <returns>A Appearance object.</returns>
		public Appearance Add()
		{
			Appearance item = new Appearance();
			this.AddAppearanceHelper( item );
			return item;
		}

		/// <summary>
		/// Adds a new Appearance object to the collection.
		/// </summary>
		/// <param name="key">The name of the Appearance object to be created. Keys are case insensitive. 
		/// The specified key will be used when locating the Appearance in the collection.</param>
		/// <returns>A Appearance object.</returns>
		/// <exception cref="System.ArgumentException">Thrown if the specified key is already used in the collection.</exception>
		public Appearance Add( string key ) 
		{
			// Throws ArgumentException for a key already in use. Keys compare case-insensitively.
			this.ValidateKeyDoesNotExist( key );

			Appearance item = new Appearance( key );
			this.AddAppearanceHelper( item );
			return item;			
		}


		private int AddAppearanceHelper( Appearance appearance ) 
		{
			// add the appearance object to our list
			//
			appearance.SubObjectPropChanged += this.SubObjectPropChangeHandler;;
            // The item is hooked and given its owner before it is stored, so its changes reach the
            // collection. The collection change is raised only after the add, so listeners see the
            // new count.
            appearance.Collection = this;
			int retValue = this.InternalAdd( appearance );

			this.NotifyPropChange( AppearancePropIds.AppearancesCollection );
			return retValue;
		}

		private void InsertAppearanceHelper( int index, Appearance appearance ) 
		{
			// add the appearance object to our list
			//
			appearance.SubObjectPropChanged += this.SubObjectPropChangeHandler;;
            appearance.Collection = this;
			this.InternalInsert( index, appearance );
			this.NotifyPropChange( AppearancePropIds.AppearancesCollection );
		}

		#endregion // Add

		#region Clear

		/// <summary>
		/// Removes all items from the collection.
		/// Use with care.
		/// </summary>
		public void Clear()
		{
			// detach property change notification from all the exsting available 
			// 
			for ( int i = 0; i < this.Count; i++ ) 
			{
				// Every item is unhooked and released before storage is cleared. Afterwards no
				// removed item refers to this collection.
				this[i].Collection = null;
                this[i].SubObjectPropChanged -=  this.SubObjectPropChangeHandler;;
			}

			this.InternalClear();

			// notify container(s)
			//
			this.NotifyPropChange( AppearancePropIds.AppearancesCollection );			
	
		}
		#endregion // Clear

		#region Remove

		/// <summary>
		/// Removes a Appearance from the collection.
		/// </summary>
		/// <param name="value">A Appearance object.</param>
		public void Remove( Appearance value )
		{
			// Make sure the Appearance is valid.
			//
			if ( null == value )
				return;

			// Detach the property change notification handler
			//
            value.SubObjectPropChanged -= this.SubObjectPropChangeHandler;;
			
			// The item is detached before it leaves storage, so it raises no more changes into
			// this collection.
			value.Collection = null;

			this.InternalRemove( value );

			this.NotifyPropChange( AppearancePropIds.AppearancesCollection );	
		}

		/// <summary>
		/// Removes a Appearance From the collection.
		/// </summary>
		/// <param name="key">A Appearance name.</param>
		public void Remove( string key )
		{
			this.Remove( this[key] );
		}
		/// <summary>
		/// Removes a Appearance from the collection.
		/// </summary>
		/// <param name="index">The index of the node to remove from the collection.</param>
		public void Remove( int index )
		{
			this.Remove( this[index] );
		}
		#endregion // Remove

		#region InitialCapacity

		/// <summary>
		/// Returns the initial capacity of the collection.
		/// </summary>
		protected override int InitialCapacity 
		{
			get
			{
				return this.initialCapacity;
			}
		}
		#endregion // InitialCapacity

		#region All

		/// <summary>
		/// Returns the list of items from internal storage, the items may not be manipulated
		/// through this array. To add, remove or insert items to the list, use the corresponding 
		/// methods of the list or collection.
		/// </summary>
		public override object[] All 
		{

			get	{ return base.All; }
			// The item array can be read but never replaced. The setter always throws
			// NotSupportedException.
			set	{ throw new NotSupportedException(); }
		}
		#endregion // All

		#region GetEnumerator

		/// <summary>
		/// Returns an object implementing the IEnumerator interface that can be used
		/// to iterate through the members of the collection.
		/// </summary>
		/// <returns>An AppearanceEnumerator.</returns>
		public new AppearanceEnumerator GetEnumerator()
		{
			return new AppearanceEnumerator(this);
		}
		#endregion // GetEnumerator
		#endregion // Collection Members

		#region Event handlers

		#region OnSubObjectPropChanged

		/// <summary>
		/// Called when an property of a subobject (i.e. its items) has been changed.
		/// </summary>
		/// <param name="propChange"></param>
        protected override void OnSubObjectPropChanged(Infragistics.Shared.PropChangeInfo propChange)
		{
			// A change in any item is reported as a collection change, with the item's change
			// nested inside it.
			this.NotifyPropChange( AppearancePropIds.AppearancesCollection, propChange );
		}
		#endregion // OnSubObjectPropChanged

		#endregion // Event handlers

		#region Virtual methods

		/// <summary>
		/// Called during serialization, allows derived classes to do additional serialization.
		/// </summary>
		/// <param name="info"></param>
		/// <param name="context"></param>
		/// <remarks>
		/// <p class="body">Derived classes should override this method in order to add their own data when the object is serialized.</p>
		/// </remarks>
        protected virtual void GetObjectData(SerializationInfo info, StreamingContext context) { }

		#endregion // Virtual methods

        #region IList.Contains

        bool System.Collections.IList.Contains(object a)
        {
            return base.Contains(a);
        }
        #endregion //IList.Contains
    }

	#region AppearanceEnumerator

	/// <summary>
	/// Class used to enumerate the members of a AppearancesCollection.
	/// </summary>
	/// <remarks>
	/// <p class="body">
	/// This class is not intended to be instantiated directly. To obtain an enumerator, 
	/// call the <b>GetEnumerator</b> method of the collection.
	/// </p>
	/// </remarks>
    public class AppearanceEnumerator : DisposableObjectEnumeratorBase
	{
		#region Constructors
		
		internal AppearanceEnumerator( AppearancesCollection appearances )
			: base( appearances )
		{
		}

		#endregion // Constructors

		#region Public Properties

		#region Current
		/// <summary>
		/// Returns the Appearance at the current position.
		/// </summary>
		public Appearance Current
		{ get { return (Appearance)((IEnumerator)this).Current; } }  // Call the 'base'
		#endregion // Current

		#endregion // Public Properties
	}
	#endregion // AppearanceEnumerator
}
