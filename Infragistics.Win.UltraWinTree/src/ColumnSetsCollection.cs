using System;
using System.Collections;
using System.ComponentModel;
using System.ComponentModel.Design.Serialization;
using System.Drawing.Design;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Security.Permissions;
using System.Windows.Forms;

using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using EditorAttribute = System.ComponentModel.EditorAttribute;


namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// A collection of UltraTreeColumnSet objects.
	/// </summary>
	[ Serializable() ]
	[ Editor(typeof(KeyedSubObjectsCollectionBase.KeyedSubObjectsCollectionEditor), typeof(UITypeEditor) ) ]
	[ ListBindable( false ) ]
	public class ColumnSetsCollection : KeyedSubObjectsCollectionBase, IList, ISerializable, IDeserializationCallback
	{
		private UltraTree owningControl  = null;
		/// <summary>
		/// Used only through the InitialCapacity override. Deserialization can raise it but never
		/// lower it.
		/// </summary>
		private int initialCapacity = 5;

        /// <summary>
        /// The collection has no owning control until InitControl is called.
        /// </summary>
        internal ColumnSetsCollection( int initialCapacity )
        {
			this.initialCapacity = initialCapacity;
        }

        internal ColumnSetsCollection(UltraTree owningControl)
        {
            this.owningControl = owningControl;
        }

        /// <summary>
        /// Constructor used during deserialization.
        /// </summary>
        /// <param name="info">The serialization information.</param>
        /// <param name="context">The streaming context.</param>
        protected ColumnSetsCollection( SerializationInfo info, StreamingContext context )
        {  
			// Column sets are recognised by value type, not entry name. They are added in stream
			// order straight to List, with no event subscription or InitControl.
			// IDeserializationCallback.OnDeserialization does that once the graph is complete.
			SerializationInfoEnumerator e = info.GetEnumerator();
		
			while ( e.MoveNext() )
			{
				SerializationEntry entry = e.Current;

				if ( entry.Value is UltraTreeColumnSet )
				{
					UltraTreeColumnSet columnSet = (UltraTreeColumnSet)Utils.DeserializeProperty( entry, typeof(UltraTreeColumnSet), null );

					if ( null != columnSet )
						this.List.Add( columnSet );
				}
				else				
				{		
					switch (entry.Name)
					{
						case "Count":
							// Math.Max keeps the larger value. A stored Count of 12 with the
							// default 5 gives 12, and a stored Count of 3 leaves 5.
							initialCapacity = Math.Max( initialCapacity, (int)Utils.DeserializeProperty( entry, typeof(int), this.initialCapacity ) );
							break;
						case "Tag":
							base.DeserializeTag( info, "Tag" );
							break;
					}
				}
			}
		}

		void ISerializable.GetObjectData( SerializationInfo info, StreamingContext context ) 
		{
			// Items are written under their index as name ("0", "1", ...). The constructor ignores
			// those names and relies on the value type.
			Utils.SerializeProperty( info, "Count", this.Count );

			for ( int i = 0; i < this.Count; i++ )
				Utils.SerializeProperty( info, i.ToString(), this[i] );

			base.SerializeTag( info );
		}

		#region IList Implementation

		int IList.Add( object value )
		{
			UltraTreeColumnSet cs = value as UltraTreeColumnSet;

			// Rejects null and any non-column-set value before touching the list.
			if ( null == cs )
				throw new ArgumentException();

			return this.AddHelper( cs, true );
		}

		void IList.Insert( int index, object value )
		{
			UltraTreeColumnSet cs = value as UltraTreeColumnSet;

			if ( null == cs )
				throw new ArgumentException();

			this.InsertHelper( index, cs, true );
		}

		void IList.Remove( object value )
		{
			UltraTreeColumnSet cs = value as UltraTreeColumnSet;

			if ( null == cs )
				throw new ArgumentException();

			this.RemoveHelper( cs, true );
		}		
	
		/// <summary>
		/// Returns the specified item by index. 
		/// </summary>
		object IList.this[int index]
		{
			get 
			{
				return this.GetItem(index);
			}
			set 
			{
				// Replacing removes the old item (one ColumnSets notification), then inserts the
				// new one at the same index (a second notification).
				UltraTreeColumnSet column = value as UltraTreeColumnSet;
				RemoveAt(index);
				InsertHelper(index, column, true);
			}
		}

		/// <summary>
		/// Returns the specified item by key. (Read only) 
		/// </summary>
		public UltraTreeColumnSet this[ string key ]
		{
			get
			{
				return this.GetItem( key ) as UltraTreeColumnSet;
			}
		}

		/// <summary>
		/// Returns the specified item by index. (Read only)
		/// </summary>
		public UltraTreeColumnSet this[ int index ]
		{
			get
			{
				return this.GetItem( index ) as UltraTreeColumnSet;
			}
		}

        /// <summary>
        /// Returns true if multiple items in the collection are allowed to have an empty (null or empty string) key.
        /// </summary>
        protected override bool AllowMultipleEmptyKeys
        {
            // At most one column set may have a null or empty key.
            get { return false; }
        }

		/// <summary>
		/// Indicates whether the collection has a fixed size.
		/// </summary>
		public bool IsFixedSize
		{
			get { return false; }
		}
		

		/// <summary>
		/// Returns the UltraTree control for this collection.
		/// </summary>
		public UltraTree Control
		{
			get { return this.owningControl; }
		}

		#endregion // IList Implementation
		#region ICollection Implementation

		/// <summary>
		/// Returns an initial capacity for the collection.
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		protected override int InitialCapacity
		{
			get { return this.initialCapacity; }
		}

		/// <summary>
		/// Indiciates whether this collection is read only. 
		/// </summary>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public override bool IsReadOnly
		{
			get 
			{
				return false;
			}
		}

		#endregion // ICollection Implementation

		#region Base class overrides

		#region UltraTreeColumnSet-specific Methods

		/// <summary>
		/// Adds a new ColumnSet object to the collection.
		/// </summary>
		/// <param name="columnSet">An UltraTreeColumnSet object to be added to the collection.</param>
        /// <returns>The index of the added column set</returns>
		public int Add( UltraTreeColumnSet columnSet )
		{
			return this.AddHelper( columnSet, true );
		}


		/// <summary>
		/// Adds a new ColumnSet object to the collection.
		/// </summary>
		/// <param name="key">The key of the column.</param>
        /// <returns>The added column set</returns>
		public UltraTreeColumnSet Add( string key )
		{
			// The new set receives the current owning control, which is null until InitControl has
			// run.
			UltraTreeColumnSet columnSet = new UltraTreeColumnSet( this.owningControl, key );
			this.AddHelper( columnSet, true );
            return columnSet;
		}


		/// <summary>
		/// Inserts the specified UltraTreeColumnSet object at the specified index.
		/// </summary>
		/// <param name="index">The index where the UltraTreeColumnSet should be placed.</param>
		/// <param name="columnSet">An UltraTreeColumnSet object to be inserted into the collection.</param>
		public void Insert( int index, UltraTreeColumnSet columnSet )
		{
			this.InsertHelper( index, columnSet, true );
		}


		/// <summary>
		/// Removes an UltraTreeColumnSet from the collection.
		/// </summary>
		/// <param name="value">The UltraTreeColumnSet to remove. </param>
		public void Remove( UltraTreeColumnSet value )
		{
			// Detaching first stops the removed set from forwarding later property changes through
			// this collection.
			value.SubObjectPropChanged -= this.SubObjectPropChangeHandler;

			this.InternalRemove( value );

			// refresh positions for the other columns sets 
			//
			this.NotifyPropChange( PropertyIds.ColumnSets, null );
		}


		/// <summary>
		/// Removes an UltraTreeColumnSet from the collection.
		/// </summary>
		/// <param name="index">The index where the UltraTreeColumnSet should be removed.</param>
		public void RemoveAt( int index )
		{
			// Goes through Remove so the handler is detached and the change notification is
			// raised.
			this.Remove( this[ index ] );
		}
		

		/// <summary>
		/// Clears the contents of the collection.
		/// </summary>
		public void Clear()
		{
			// Walking backwards keeps the remaining indexes valid while items are removed.
			// Passing false defers notification to the single call after the loop.
			for ( int i = this.Count - 1; i >= 0; i-- )
				this.RemoveHelper( this[ i ], false );

			// refresh positions for the other columns sets 
			//
			this.NotifyPropChange( PropertyIds.ColumnSets );
		}


		/// <summary>
		/// Returns a String representation of the UltraTreeColumnSetsCollection object. Override this method to provide a user-friendly label to identify your instance in the debugger.
		/// </summary>
		/// <returns>A String representation of the UltraTreeColumnSetsCollection object.</returns>
		public override string ToString()
		{
			return string.Empty;
		}

		#endregion // UltraTreeColumnSet-specific Methods

		/// <summary>
		/// Returns a new UltraTreeColumnSetEnumerator to use to enumerate the UltraTreeColumnSet objects in the collection.
		/// </summary>
		/// <remarks>
		/// Required by the IEnumerable interface, GetEnumerator returns an UltraTreeColumnSetEnumerator that can be used to enumerate the UltraTreeColumnSet objects in the collection.
		/// </remarks>
		/// <returns>An <see cref="ColumnSetEnumerator"/> object.</returns>
		public ColumnSetEnumerator GetEnumerator() 
		{
			return new ColumnSetEnumerator( this );
		}

		#region ColumnSetEnumerator Class

		/// <summary>
		/// IEnumerator object to enumerate UltraTreeColumnSet objects in an UltraTreeColumnSetsCollection
		/// </summary>
		public class ColumnSetEnumerator : DisposableObjectEnumeratorBase
		{
			// disable warning about lack of a user-defined constructor
			// and instruct the compiler to provide a default constructor
			#pragma warning disable 1591
			internal ColumnSetEnumerator(ColumnSetsCollection columnSets) : base (columnSets)
			{
			}
			#pragma warning restore 1591
		
			/// <summary>
			/// Returns the current UltraTreeColumnSet in the iteration of the collection.
			/// </summary>
			public UltraTreeColumnSet Current
			{
				get
				{
					return (UltraTreeColumnSet)((IEnumerator)this).Current;
				}
			}
		}

		#endregion ColumnSetEnumerator Class

		#endregion Base class overrides Methods

		#region Common

		internal void InitControl( UltraTree control )
		{
			this.owningControl = control;

			// Propagates the control to every set, including ones added while the collection had
			// no owner.
			for ( int i = 0; i < this.Count; i++ )
			{
				UltraTreeColumnSet cs = this[i];

				cs.InitControl( control );
			}
		}

		#endregion Common

		#region Private Methods

		internal int AddHelper( UltraTreeColumnSet columnSet, bool notify )
		{
			// Appends at the end, so the new index is Count - 1. A collection of 3 inserts at 3
			// and returns 3.
			this.InsertHelper( this.Count, columnSet, notify );

			return this.Count - 1;		
		}

		private void InsertHelper( int index, UltraTreeColumnSet columnSet, bool notify )
		{		
			// The set is in the list, subscribed and attached to the control before listeners are
			// notified, so handlers see a fully wired item.
			this.InternalInsert( index, columnSet );

			columnSet.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			columnSet.InitControl( this.owningControl );

			// refresh positions for the other columns sets 
			//
			if ( notify )
				this.NotifyPropChange( PropertyIds.ColumnSets );
		}
		
		private void RemoveHelper( UltraTreeColumnSet columnSet, bool notify )
		{
			columnSet.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
            this.InternalRemove(columnSet);

			// refresh positions for the other columns sets 
			//
			if ( notify )
				this.NotifyPropChange( PropertyIds.ColumnSets );
		}
			
		#endregion // Private Methods

		#region ShouldSerializeXXX

		internal bool ShouldSerialize()
		{
			// Worth serializing when it holds any column set or has a Tag, even if empty.
			return this.Count > 0 || this.ShouldSerializeTag();
		}

		#endregion // ShouldSerializeXXX

		#region OnSubObjectPropChanged

		/// <summary>
		/// Invoked when a sub object notifies its parent that one of its property has changed.
		/// </summary>
		/// <param name="propChangeInfo">Object containing information related to the change.</param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChangeInfo )
		{
			// Child changes are forwarded under the ColumnSets id so the owner sees them as
			// changes to this collection.
			this.NotifyPropChange( PropertyIds.ColumnSets, propChangeInfo );
		}

		#endregion // OnSubObjectPropChanged

		#region IDeserializationCallback.OnDeserialization

		void IDeserializationCallback.OnDeserialization( object sender )
		{
			// Sets filled by the deserialization constructor are wired here: control attached,
			// then property-change forwarding subscribed.
			for ( int i = 0; i < this.Count; i++ )
			{
				UltraTreeColumnSet columnSet = this[i];
				columnSet.InitControl(this.owningControl);
				columnSet.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}

			// The overridable hook runs only after every item is wired.
			this.OnDeserialization();
		}

		/// <summary>
		/// Called when the collection is being deserialized.
		/// </summary>
		protected virtual void OnDeserialization()
		{
		}

		#endregion //IDeserializationCallback.OnDeserialization

		#region IList.Contains
		bool IList.Contains( object value )
		{
			return base.Contains( value );
		}

		#endregion // IList.Contains
    }
}
