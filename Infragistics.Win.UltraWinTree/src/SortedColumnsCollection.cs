using System;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using System.ComponentModel;

namespace Infragistics.Win.UltraWinTree
{
    #region SortedColumnsCollection Class

    /// <summary>
    /// A collection container for all of the <see cref="UltraTreeNodeColumn"/> objects
    /// currently sorted.
    /// </summary>
    [Serializable()]
    public class SortedColumnsCollection : KeyedSubObjectsCollectionBase, System.Runtime.Serialization.ISerializable
    {
		#region Private variables

		/// <summary>
		/// Set while the owning column set is applying a new list of sorted columns. Nothing in
		/// this file sets or reads it.
		/// </summary>
		internal bool inProcessingNewSortedColumns = false;

        /// <summary>
        /// Capacity handed to the base collection. The deserialization constructor raises it to the
        /// saved count, so restoring never starts below that count. For example, a saved count of
        /// 12 gives max(5, 12) = 12.
        /// </summary>
        private int initialCapacity = 5;
        private UltraTreeColumnSet columnSet;
		/// <summary>
		/// Incremented by BumpVersion and read through SortVersion. It only ever counts up, so
		/// anything that caches a sort can compare versions to tell when to re-sort.
		/// </summary>
		private int sortVersion = 0;

		#endregion // Private variables
		
        #region Constructor

        internal SortedColumnsCollection( UltraTreeColumnSet columnSet )
        {
            this.columnSet = columnSet;
        }

        #endregion Constructor

        #region Properties

        #region Public Properties

		#region ColumnSet

        /// <summary>
        /// Returns the column set this collection belongs to.
        /// </summary>
		/// <remarks>
		/// <para class="body">
		/// <b>ColumnSet</b> property returns the column set the <see cref="UltraTreeNodeColumn"/> collection belongs to.
		/// </para>
		/// </remarks>
		[ Browsable( false ) ]
        [ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
        public UltraTreeColumnSet ColumnSet
        {
            get
            {
                return this.columnSet;
            }
        }

        #endregion ColumnSet

        #region IsFixedSize

        /// <summary>
        /// IList.IsFixedSize implentation. Always returns false.
        /// </summary>
        public bool IsFixedSize
        {
            get
            {
                return false;
            }
        }

		#endregion IsFixedSize

		#region IsReadOnly

        /// <summary>
        /// Overrides Infragistics.Shared.SubObjectsCollectionBase only. Returns false.
        /// </summary>
        public override bool IsReadOnly
        {
            get	{ return false; }
        }

		#endregion IsReadOnly

        #endregion Public Properties

        #region Internal Properties
        /// <summary>
        /// Null whenever no column set is attached, for example on an instance built by the
        /// deserialization constructor before InitColumnSet is called.
        /// </summary>
        internal UltraTree Control
		{
			get
			{
				return null == this.columnSet ? null : columnSet.Control;
			}
        }

		#region SortVersion
		internal int SortVersion
		{
			get
			{
				return this.sortVersion;
			}
		}
		#endregion // SortVersion

        /// <summary>
        /// This collection is a clone unless it is the SortedColumns instance of its own column
        /// set. A collection with no column set also counts as a clone. Add, Insert, Remove and
        /// Clear work on the collection directly for a clone, and go through the column set
        /// otherwise.
        /// </summary>
        private bool IsClone
        {
            get
            {
                if (this.columnSet != null && this.columnSet.SortedColumns == this)
                    return false;

                return true;
            }
        }
        #endregion //IsCloneColumnOrNotBoundDesigner

        #region Base Class Overrides

        /// <summary>
        /// Returns the initial capacity of the collection.
        /// </summary>
        protected override int InitialCapacity 
        {
            get { return this.initialCapacity; }
        }

        #endregion //Base Class Overrides

		#endregion Internal Properties

		#endregion Properties

        #region Indexers

        /// <summary>
        /// The collection indexer.
        /// </summary>
		/// <param name="index">The zero-based index of the <see cref="UltraTreeNodeColumn"/> to get or set.</param>
		/// <returns>The <see cref="UltraTreeNodeColumn"/> at the specified <paramref name="index"/> in the collection.</returns>
        public UltraTreeNodeColumn this[ int index ]
        {
            get
            {
                return this.GetItem( index ) as UltraTreeNodeColumn;
            }
        }

		/// <summary>
		/// Accesses the item in the collection with the specified key.
		/// </summary>
		/// <param name="key">The key to evaluate.</param>
		/// <returns>The <see cref="UltraTreeNodeColumn"/> in the collection with the specified <paramref name="key"/>.</returns>
		public UltraTreeNodeColumn this[string key]
		{
			get
			{
				return this.GetItem( key ) as UltraTreeNodeColumn;
			}
		}

        #endregion Indexers

        #region Methods

        #region Private Methods

		/// <summary>
		/// Drops every sorted column that is no longer in the column set's Columns. The loop runs
		/// backwards so that removing an entry does not shift the indexes still to be checked.
		/// Requires a non-null column set.
		/// </summary>
		internal void VerifyColumns( )
		{
			for ( int i = this.Count - 1; i >= 0; i-- )
			{
				if ( this.columnSet.Columns.IndexOf( this[i] ) < 0 )
					this.RemoveAt( i );
			}
		}

		#endregion Private Methods

		#region Friend Methods

		#region AddHelper

		/// <summary>
		/// The notify parameter is ignored: InsertHelper is always called with true, so every add
		/// raises a SortedColumns change. Returns the index of the new last item.
		/// </summary>
		internal int AddHelper( UltraTreeNodeColumn column, bool notify )
		{
			this.InsertHelper( this.Count, column, true );

			return this.Count - 1;
		}

		#endregion AddHelper

		#region InsertHelper

		/// <summary>
		/// Subscribes the collection to the column's pass-through change event so that column
		/// changes propagate. RemoveHelper must unsubscribe, otherwise a removed column keeps
		/// raising events through this collection.
		/// </summary>
		internal void InsertHelper( int index, UltraTreeNodeColumn column, bool notify )
		{
			this.InternalInsert( index, column );

			// Hook the pass through prop change event
			//
			column.SubObjectPropChanged += this.SubObjectPropChangeHandler;

			if ( notify )
				this.NotifyPropChange( PropertyIds.SortedColumns );
		}

		#endregion InsertHelper

		#region RemoveHelper

		/// <summary>
		/// Unsubscribes before removing, mirroring InsertHelper. Removing a column that was never
		/// inserted still runs the unsubscribe and InternalRemove calls.
		/// </summary>
		internal void RemoveHelper( UltraTreeNodeColumn column, bool notify )
		{
			// Unhook the pass through prop change event
			//
			column.SubObjectPropChanged -= this.SubObjectPropChangeHandler;

			this.InternalRemove( column );

			if ( notify )
				this.NotifyPropChange( PropertyIds.SortedColumns );
		}

		#endregion RemoveHelper

		#region BumpVersion
		internal void BumpVersion()
		{
			this.sortVersion++;
		}
		#endregion // BumpVersion

		#region InternalClear

		/// <summary>
		/// Removes every item without raising change notifications and without resetting each
		/// column's sort type. The loop runs backwards so the indexes stay valid while items are
		/// removed.
		/// </summary>
		internal void InternalClear( )
		{
			for ( int i = this.Count - 1; i >= 0; i-- )
			{
				this.RemoveHelper( (UltraTreeNodeColumn)(this[i]), false );
			}
		}


		#endregion InternalClear

		/// <summary>
		/// Reattaches the collection and every contained column to the given column set. Used after
		/// cloning and deserialization, where the columns may refer to another set or to none.
		/// </summary>
		internal void InitColumnSet(UltraTreeColumnSet columnSet)
		{
			this.columnSet = columnSet;

            for (int i = 0; i < Count; i++)
            {
                UltraTreeNodeColumn nc = (UltraTreeNodeColumn)this[i];
                nc.InitColumnSet(columnSet);
            }
		}

		#endregion Friend Methods

		#region ISerializable implementation

		/// <summary>
		/// Writes the count, then each column under its index as the entry name ("0", "1", ...),
		/// then the tag. The deserialization constructor rebuilds the collection from these
		/// entries.
		/// </summary>
		void System.Runtime.Serialization.ISerializable.GetObjectData( System.Runtime.Serialization.SerializationInfo info,
																		System.Runtime.Serialization.StreamingContext context )
		{
			Utils.SerializeProperty( info, "Count", this.Count );

			for ( int i = 0; i < this.Count; i++ )
				Utils.SerializeProperty( info, i.ToString( ), this[i] );

			this.SerializeTag( info );
		}

		#endregion // ISerializable implementation

		#region Serialization constructor
		
		/// <summary>
		/// Constructor used during deserialization.
		/// </summary>
		/// <param name="info">The serialization information.</param>
		/// <param name="context">The streaming context.</param>
		protected SortedColumnsCollection( System.Runtime.Serialization.SerializationInfo info,
											System.Runtime.Serialization.StreamingContext context )
		{
			// Any entry whose value is a column is added in the order the entries are enumerated,
			// whatever its name. "Count" only sizes the collection. Columns restored here are not
			// hooked for change events and have no column set until InitColumnSet runs.
			foreach ( System.Runtime.Serialization.SerializationEntry entry in info )
			{
				if ( entry.Value is UltraTreeNodeColumn )
				{
                    UltraTreeNodeColumn nc = (UltraTreeNodeColumn)Utils.DeserializeProperty( entry,
                        typeof( UltraTreeNodeColumn ), null );

                    if (null != nc)
                        this.InternalAdd(nc);

					continue;
				}

				switch ( entry.Name )				
				{
					case "Count":
                        this.initialCapacity = Math.Max(this.initialCapacity,
                            (int)Utils.DeserializeProperty(entry, typeof(int), this.initialCapacity ));
						break;

					case "Tag":
                        this.DeserializeTag( info, entry.Name );
						break;
				} // end of switch ( entry.Name )
			} // end of foreach ( SerializationEntry entry in info )
		}
		
		#endregion // Serialization constructor	
    
        #region MemberFunctions

		/// <summary>
		/// Adds the specified <see cref="UltraTreeColumn"/> with ascending sort direction to the collection.
		/// </summary>
		/// <param name="column">The <see cref="UltraTreeColumn"/> to add.</param>
		/// <returns>The index at which the <see cref="UltraTreeColumn"/> was added.</returns>
		[DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden )]
		[Browsable( false )]
		public int Add( UltraTreeNodeColumn column )
		{
			return this.Add( column, true );
		}

		/// <summary>
		/// Adds the specified <see cref="UltraTreeColumn"/> and optionally specifies the sort direction in the specified <paramref name="ascending"/>
		/// parameter.
		/// </summary>
		/// <param name="column">The <see cref="UltraTreeColumn"/> to add.</param>
		/// <param name="ascending">Specifies the sort direction. If <b>true</b>, then the column is sorted in ascending direction, otherwise the column is sorted in descending direction.</param>
		/// <returns>The index at which the specified column was added.</returns>
        public int Add(UltraTreeNodeColumn column, bool ascending)
        {
            // With no column set, nothing is added and -1 is returned.
            if (null == this.columnSet)
                return -1;

            SortType sortType = ascending ? SortType.Ascending : SortType.Descending;

            // For the live collection, the column set's Sort method decides where the column goes,
            // so the returned index is wherever the column ends up. IndexOf gives -1 if it is not
            // in this collection.
            if ( !this.IsClone )
            {
  				// Call the column set's sort method.
                this.columnSet.Sort( column, sortType, this.columnSet.Control, false );

				return this.IndexOf( column );
            }
            else
            {
                // The collection will clone it. If we do not clone it, clone here.
                UltraTreeNodeColumn clonedColumn = column.Clone( );
				// Passing false to SetSortType keeps the live column set unaffected. A clone
				// collection holds its own copies, so the caller's column keeps its sort type.
				clonedColumn.SetSortType( sortType, false );
                
				return this.AddHelper( clonedColumn, false );
            }
        }

		/// <summary>
		/// Inserts the specified <see cref="UltraTreeColumn"/> with ascending sort direction into the specified position.
		/// </summary>
		/// <param name="index">The zero-based index at which the column is inserted.</param>
		/// <param name="column">The <see cref="UltraTreeColumn"/> to insert.</param>
		public void Insert( int index, UltraTreeNodeColumn column )
		{
			this.Insert( index, column, true );
		}

		/// <summary>
		/// Inserts the specified <see cref="UltraTreeColumn"/> and optionally specifies the sort direction in the specified <paramref name="ascending"/> parameter.
		/// </summary>
		/// <param name="index">The zero-based index at which the column is inserted.</param>
		/// <param name="column">The <see cref="UltraTreeColumn"/> to insert.</param>
		/// <param name="ascending">Specifies the sort direction. If <b>true</b>, then the column is sorted in ascending direction, otherwise the column is sorted in descending direction.</param>
		public void Insert( int index, UltraTreeNodeColumn column, bool ascending )
		{
			SortType sortType = ascending ? SortType.Ascending : SortType.Descending;

			// Unlike Add, there is no null check on the column set here. The live path calls into
			// the column set, and a clone with no column set still inserts.
			if ( !this.IsClone )
			{
				this.columnSet.Sort( column, sortType, index, this.columnSet.Control, false );
			}
			else
			{
				// The collection will clone it. If we do not clone it, clone here.
				UltraTreeNodeColumn clonedColumn = column.Clone( );
				clonedColumn.SetSortType( sortType, false );
				this.InsertHelper( index, clonedColumn, false );
			}	
		}
		
		/// <summary>
		/// Removes the specified <see cref="UltraTreeColumn"/> from the collection.
		/// </summary>
		/// <param name="column">The <see cref="UltraTreeColumn"/> to remove.</param>
		public void Remove( UltraTreeNodeColumn column )
		{
			if ( !this.IsClone )
			{
				// For the live collection, setting the sort type to None is expected to take the
				// column out through the column set. This method does not remove it directly.
				column.SetSortType( SortType.None, true );
			}
			else
			{
				// We want to remove the cloned column, not the reference so create
				// a clone and set it's sort type just so it will perform all of the 
				// reset actions necessary and then remove the actual column passed
				// in.
				UltraTreeNodeColumn clonedColumn = column.Clone( );
				// The clone gets the reset to None, while the column actually removed is the one
				// passed in.
				clonedColumn.SetSortType( SortType.None, false );
				this.RemoveHelper( column, false );
			}
		}

		/// <summary>
		/// Removes the <see cref="UltraTreeColumn"/> at the specified index.
		/// </summary>
		/// <param name="index">The zero-based index of the item that is removed.</param>
		public void Remove( int index )
		{
			this.Remove( this[ index ] );
		}

		/// <summary>
		/// Removes the <see cref="UltraTreeColumn"/> item with the specified key.
		/// </summary>
		/// <param name="key">The key of the item that is removed, it may be an empty string if the collection is keyless.</param>
		public void Remove( string key )
		{
			this.Remove( this[ key ] );
		}

		/// <summary>
		/// Removes the <see cref="UltraTreeColumn"/> at the specified position.
		/// </summary>
		/// <param name="index">The zero-based index of the item to remove.</param>
		public void RemoveAt( int index )
		{
			// Goes through Remove, so on the live collection this also clears the column's sort
			// type rather than only dropping the entry.
			this.Remove( this[ index ] );
		}

		/// <summary>
		/// Removes all sorted columns.
		/// </summary>
		public void Clear( )
		{
			for ( int i = this.Count - 1; i >= 0; i-- )
			{
				// Evaluated on every pass because removals could change whether the column set
				// still points to this collection.
				bool isClone = this.IsClone;

                // Only the live collection propagates the reset to the column set. A clone resets
                // its own copy without notifying. RemoveHelper then drops the entry whatever
                // SetSortType did.
                UltraTreeNodeColumn column = this[i];
                column.SetSortType(SortType.None, !isClone);

                this.RemoveHelper(column, false);
			}

			// One notification for the whole clear, even when the collection is already empty.
			this.NotifyPropChange( PropertyIds.SortedColumns );
		}

		/// <summary>
		/// Forces a resort on the SortedColumnsCollection.
		/// </summary>
		public void RefreshSort( )
		{
			// Nothing in the collection changes, but the new version and the notification are what
			// force consumers to sort again.
			this.BumpVersion();
			this.NotifyPropChange( PropertyIds.SortedColumns );
		}

		#region ShouldSerialize

        internal bool ShouldSerialize()
		{
			return this.Count > 0 || this.ShouldSerializeTag( );
		}

		#endregion ShouldSerialize

        internal void InitializeFrom( SortedColumnsCollection source )
        {
            if ( null == source )
                return;

            // Applies only to the live collection of its own column set. For a clone or a detached
            // collection this does nothing.
            if ( null == this.columnSet || this != this.columnSet.SortedColumns )
                return;

            // If source is passed as an empty list then we want to 
            // remove the sorting(s) that the columns are showing
            //
            if ( source.Count == 0 )
            {
                // Only for an empty source, the columns currently sorted are told to drop their
                // sort indicator before the list is cleared. A non-empty source reassigns sort
                // types below.
                for ( int i = 0; i < this.Count; i ++ )
                    this[i].SetSortType( SortType.None, true );
            }

            this.InternalClear( );

            for ( int i = 0; i < source.Count; i ++ )
            {
				// Check the column to see if it is part of the columns collection
				// The 'ClonedFromColumn' needs to be in the columns collection for the
				// cloned column to be added to sorted columns collection.
				UltraTreeNodeColumn column = source[i].ClonedFromColumn;
                if ( column != null )
				{
					this.InternalAdd( column );
					
					column.SetSortType( source[i].SortType, true );
				}
                else
                {
                    // Otherwise check the collection from the column set for the column
                    //
                    UltraTreeNodeColumn found = source[i];
                    bool bFound = false;

                    // A column with no ClonedFromColumn is kept only if that exact instance is in
                    // the column set's Columns. Otherwise it is silently skipped.
                    for ( int j = 0; j < this.columnSet.Columns.Count; j++ )
                    {
                        UltraTreeNodeColumn col = this.columnSet.Columns[j];
                        if ( found == col )
                        {
                            bFound = true;

                            break;
                        }
                    }

                    if ( bFound )
                    {
                        this.InternalAdd( found );
                    }
                }
			}
		}


		#endregion MemberFunctions

		#region Clone
		internal SortedColumnsCollection Clone( )
		{
			// The tag is copied by reference. Each column is cloned and attached to the same
			// column set, so changing the copy does not change this collection's items.
			SortedColumnsCollection scc = new SortedColumnsCollection( this.ColumnSet );
			scc.InitColumnSet( this.ColumnSet );
			scc.Tag = this.Tag;
			for ( int i = 0; i < this.Count; i++ )
			{
                UltraTreeNodeColumn nc = (UltraTreeNodeColumn)this[i];
                nc = nc.Clone();

                scc.InternalAdd(nc);
            
                nc.InitColumnSet(scc.ColumnSet);
			}
			return scc;
		}
		#endregion //Clone

		#region SortedColumnEnumerator
		/// <summary>
		/// An enumerator for SortedColumnsCollection
		/// </summary>
		public new class SortedColumnEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase 
		{
			#region Constructor

			/// <summary>
			/// Initializes a new instance of <see cref="SortedColumnEnumerator"/>.
			/// </summary>
			/// <param name="sortedColumns"><see cref="SortedColumnsCollection"/> that <see cref="SortedColumnEnumerator"/> operates on.</param>
			public SortedColumnEnumerator( SortedColumnsCollection sortedColumns ) : base( sortedColumns )
			{
			}

			#endregion Constructor

			/// <summary>
			/// Returns the current element
			/// </summary>
			public UltraTreeNodeColumn Current 
			{
				get
				{
					return (UltraTreeNodeColumn)((System.Collections.IEnumerator)this).Current;
				}
			}
		}
		#endregion
    }

	#endregion SortedColumnsCollection Class
}
