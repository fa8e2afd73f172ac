using System;
using System.Collections;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Runtime.Serialization;
using System.Security.Permissions;
using System.Windows.Forms.Design;
using Infragistics.Shared;
using Infragistics.Shared.Serialization;
using Infragistics.Win.UltraWinTree.Design;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// <b>Collection class</b> for managing UltraTreeNodeColumn instances
    /// </summary>
    [ListBindable(false)]
    [Serializable]
    [Editor(typeof(TreeNodeColumnsCollectionEditor), typeof(System.Drawing.Design.UITypeEditor))]
    public class TreeColumnsCollection 
        :
        Infragistics.Shared.KeyedSubObjectsCollectionBase,
        System.Collections.IList, 
	    System.Collections.ICollection,
        System.Collections.IEnumerable,
        ISerializable,
        IDeserializationCallback
    {
        private UltraTreeColumnSet columnSet = null;
        private int initialCapacity = 5;
    
        #region Constructors/Destructors

        /// <summary>
        /// Initializes a new <b>UltraTreeNodeColumnsCollection</b>
        /// </summary>
        /// <param name="initialCapacity">The initial capacity of the collection</param>
        internal TreeColumnsCollection(int initialCapacity)
        {
            this.initialCapacity = initialCapacity;
        }

        internal TreeColumnsCollection(UltraTreeColumnSet columnSet)
        {
            this.columnSet = columnSet;
        }
        #endregion
        
        #region Deserialization Constructor

        /// <summary>
        /// Protected constructor required for deserialization.
        /// </summary>
        /// <param name="info"></param>
        /// <param name="context"></param>
        protected TreeColumnsCollection(SerializationInfo info, StreamingContext context)
        {
			SerializationInfoEnumerator e = info.GetEnumerator();				

			while (e.MoveNext())
			{	
				SerializationEntry entry = e.Current;

				if (entry.Value is UltraTreeNodeColumn)
				{
					UltraTreeNodeColumn column =
						(UltraTreeNodeColumn)Utils.DeserializeProperty(entry, 
						typeof(UltraTreeNodeColumn), null);

					if (column != null)
						this.InternalAdd(column);
				}
				else
				{
					switch(entry.Name)
					{
						// The saved count only raises the initial capacity and never lowers it
						// below the current value. The columns themselves are added as their
						// entries are met, not sized from this value.
						case "Count"	: initialCapacity = Math.Max(initialCapacity, 
							(int) Utils.DeserializeProperty(entry, typeof(int), initialCapacity)); break;
						case "Tag"		: this.DeserializeTag(info, "Tag"); break;
					}
				}
			}
		}
        #endregion
        
        #region ISerializable Members

        /// <summary>
        /// Writes "Count", then each column under its index as the entry name, then the tag. The
        /// deserialization constructor recognises columns by entry type, not by name.
        /// </summary>
        void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
        {
            Utils.SerializeProperty(info, "Count", this.Count);

			// We need to serialize as IKeyedSubObject instances because we don't
			// serialize the key index with the array.
			//
			for (int i = 0; i < this.Count; i++)
			{
				Utils.SerializeProperty(info, i.ToString(), this[i]);
			}

            this.SerializeTag(info);
        }
        #endregion
        
        #region IList Members

        int System.Collections.IList.Add(object value)
        {
            // A value that is not a column is rejected with ArgumentNullException, just like null.
            UltraTreeNodeColumn column = value as UltraTreeNodeColumn;

            if (column == null)
                throw new ArgumentNullException("value");

            return this.AddHelper(column, true);
        }

        void System.Collections.IList.Insert(int index, object value)
        {
            UltraTreeNodeColumn column = value as UltraTreeNodeColumn;

            if (column == null)
                throw new ArgumentNullException("value");

            this.InsertHelper(index, column, true);
        }

        void System.Collections.IList.Remove(object value)
        {
            UltraTreeNodeColumn column = value as UltraTreeNodeColumn;

            if (column == null)
                throw new ArgumentNullException("value");

            this.RemoveHelper(column, true);
        }

		object System.Collections.IList.this[int index]
		{
			get
			{
				return this.GetItem(index);
			}
			// Replaces the column by removing it and inserting the new value at the same index, so
			// the other columns keep their positions. This raises two notifications. The removal
			// goes through Remove, not RemoveHelper.
			set
			{
				UltraTreeNodeColumn column = value as UltraTreeNodeColumn;

				this.RemoveAt(index);
				this.InsertHelper(index, column, true);
			}
		}
        #endregion

        #region IList Members
        /// <summary>
        /// Returns false.
        /// </summary>
        public bool IsFixedSize
        {
            get { return false;	}
        }
        #endregion 

        /// <summary>
        /// Indexer: Returns the column specified by its key (read-only).
        /// </summary>
        public UltraTreeNodeColumn this[string key]
        {
            get { return this.GetItem(key) as UltraTreeNodeColumn; }
        }

        /// <summary>
        /// Indexer: Returns the column specified by its index (read-only).
        /// </summary>
        public UltraTreeNodeColumn this[int index]
        {
            get { return this.GetItem(index) as UltraTreeNodeColumn; }
        }

        #region Properties
        /// <summary>
        /// Return the UltraTreeColumnSet object used by this collection.
        /// </summary>
        public UltraTreeColumnSet ColumnSet
        {
            get { return this.columnSet; }
        }

        /// <summary>
        /// Returns the UltraTree instance used by this collection.
        /// </summary>
        public UltraTree Control
        {
            // Null when the collection has no column set.
            get { return this.columnSet == null ? null : this.columnSet.Control; }
        }
        #endregion

        #region KeyedSubObjectCollection overrides

        /// <summary>
        /// This object's initial capacity is based on its initialCapacity parameter.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        protected override int InitialCapacity { get { return this.initialCapacity; } }

        /// <summary>
        /// Returns false.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public override bool IsReadOnly { get { return false; } }
        #endregion
        
        #region AddHelper/InsertHelper/RemoveHelper

        /// <summary>
        /// Adds a <b>UltraTreeNodeColumn</b> to the end of the collection.
        /// </summary>
        /// <param name="column">The <b>UltraTreeNodeColumn</b> to add</param>
		/// <returns>The index of the newly added column.</returns>
        public int Add(UltraTreeNodeColumn column)
        {
            return this.AddHelper(column, true);
        }

        /// <summary>
        /// Creates and adds a new UltraTreeNodeColumn to the collection.
        /// </summary>
		/// <param name="key">The key that identifies the element in the collection. The key cannot be null and must be unique to the collection.</param>
		/// <returns>The created <see cref="UltraTreeNodeColumn"/> instance.</returns>
		public UltraTreeNodeColumn Add(string key)
		{
			// The new column is created with this collection's column set. It is added with
			// notification.
			UltraTreeNodeColumn column = new UltraTreeNodeColumn(this.columnSet, key);

			this.AddHelper(column, true);
			return column;
		}

        /// <summary>
        /// Inserts a UltraTreeNodeColumn at a given position in the collection
        /// </summary>
        /// <param name="index">The position at which to insert the UltraTreeNodeColumn</param>
        /// <param name="column">The UltraTreeNodeColumn to add</param>
        internal void Insert(int index, UltraTreeNodeColumn column)
        {
            this.InsertHelper(index, column, true);
        }

        /// <summary>
        /// Removes a certain UltraTreeNodeColumn from the collection.
        /// </summary>
        /// <param name="value">The UltraTreeNodeColumn to remove</param>
        public void Remove(UltraTreeNodeColumn value)
        {
            value.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
            this.InternalRemove(value);

            value.InitColumnSet(null);

            this.NotifyPropChange(PropertyIds.Columns, null);
        }

        /// <summary>
        /// Removes an item from the collection.
        /// </summary>
        /// <param name="index">UltraTreeNodeColumn object to be removed</param>
        public void RemoveAt(int index)
        {
            this.Remove(this[index]);
        }

        /// <summary>
        /// Removes all items from the collection.
        /// </summary>
        public void Clear()
        {
			// Walks backwards so each removal does not shift the indexes still to be visited. Each
			// removal is silent, and a single ColumnSets notification is raised at the end, even
			// when the collection was already empty.
			for (int i = this.Count - 1; i >= 0; i--) 
				this.RemoveHelper(this[i], false);

			NotifyPropChange(PropertyIds.ColumnSets);
        }
        #endregion

        #region GetEnumerator Method

        /// <summary>
        /// Returns an enumerator that can iterate through
        /// a collection of <see cref="UltraTreeNodeColumn">UltraTreeNodeColumns</see>.
        /// </summary>
        /// <returns>An IEnumerator that contains the collection of <see cref="UltraTreeNodeColumn">UltraTreeNodeColumns</see></returns>
        public new UltraTreeNodeColumnEnumerator GetEnumerator()
        {
            return new UltraTreeNodeColumnEnumerator(this);
        }
        #endregion

		/// <summary>
		/// Returns an empty string.
		/// </summary>
		/// <returns>An empty string</returns>
		public override string ToString()
		{
			return string.Empty;
		}

        #region InitColumnSet
        /// <summary>
        /// Sets the column set here and on every column already held, so columns added earlier
        /// follow the new set.
        /// </summary>
        internal void InitColumnSet(UltraTreeColumnSet columnSet)
        {
            this.columnSet = columnSet;

            for (int i = 0; i < this.Count; i++)
            {
                UltraTreeNodeColumn column = this[i];
                column.InitColumnSet(columnSet);
            }
        }
        #endregion    //InitColumnSet
        
        #region AddHelper
	    internal int AddHelper(UltraTreeNodeColumn column, bool notify)
	    {
		    // Always appends. For example, with 3 columns the new one goes in at index 3 and 3 is
		    // returned.
		    this.InsertHelper(this.Count, column, notify);
		    return this.Count - 1;
	    }
        #endregion

        #region InsertHelper
	    /// <summary>
	    /// Order matters. The column is placed in the list first, then its changes are hooked, then
	    /// it gets this collection's column set, and only then are listeners told. They therefore
	    /// see a fully attached column.
	    /// </summary>
	    private void InsertHelper(int index, UltraTreeNodeColumn column, bool notify)
	    {
            this.InternalInsert(index, column);
            column.SubObjectPropChanged += this.SubObjectPropChangeHandler;
            column.InitColumnSet(this.columnSet);

			if (notify)
			    NotifyPropChange(PropertyIds.Columns);
	    }
        #endregion

        #region RemoveHelper
        /// <summary>
        /// Used by IList.Remove and Clear. Unlike Remove, it also drops the column from
        /// SortedColumns and clears NodeTextColumn if they refer to it. It does not reset the
        /// column's column set. The handler is detached first so the column stops forwarding
        /// property changes once it leaves.
        /// </summary>
        private void RemoveHelper(UltraTreeNodeColumn column, bool notify)
        {
            column.SubObjectPropChanged -= this.SubObjectPropChangeHandler;
                        
            //  Remove this column from the SortedColumns collection
            //  if it is sorted.
            this.VerifySortedColumns(column);

            this.InternalRemove(column);

            //  Set the NodeText column to null if it is the column being removed.
            this.VerifyNodeTextColumn(column);

            if (notify)
                this.NotifyPropChange(PropertyIds.ColumnSets);
            
        }
        #endregion

        #region ShouldSerialize (Internal Method)
        /// <summary>
        /// True when there is at least one column or a tag worth saving.
        /// </summary>
        internal bool ShouldSerialize()
        {
            return this.Count > 0 || this.ShouldSerializeTag();
        }
        #endregion 

        #region GetColumnFromKey (Internal Method)

        internal UltraTreeNodeColumn GetColumnFromKey(string key)
        {
            return this.GetItem(key) as UltraTreeNodeColumn;
        }
        #endregion

        #region VerifySortedColumns

        private void VerifySortedColumns(UltraTreeNodeColumn column)
        {
            UltraTreeColumnSet columnSet = this.ColumnSet;

            if (null == column || null == columnSet || false == columnSet.HasSortedColumns)
                return;
            
            // A sorted column matches if it was cloned from this column or has the same key. Only
            // the first match is removed, and without notification.
            for (int i = 0; i < columnSet.SortedColumns.Count; i++)
            {
                UltraTreeNodeColumn sortedCol = columnSet.SortedColumns[i];                
                if (sortedCol.ClonedFromColumn == column || sortedCol.Key == column.Key)
                {
                    columnSet.SortedColumns.RemoveHelper(sortedCol, false);
                    return;
                }
            }
        }
        #endregion      //VerifySortedColumns

        #region VerifyNodeTextColumn
        private void VerifyNodeTextColumn(UltraTreeNodeColumn column)
        {
            UltraTreeColumnSet columnSet = this.ColumnSet;

            if (null == column || null == columnSet)
                return;

            // Compares by reference, so only this exact instance is cleared.
            if( columnSet.NodeTextColumn == column )
                columnSet.NodeTextColumn = null;
        }
        #endregion      //VerifyNodeTextColumn

        #region SubObjectPropChanged
        /// <summary>
        /// Called when a property of a sub object has changed. 
        /// </summary>
        /// <param name="propChangeInfo">The PropChangeInfo that contains the notification details.</param>
		protected override void OnSubObjectPropChanged(PropChangeInfo propChangeInfo)
	    {
            // Any change on a column is reported as a change to Columns, with the column's own
            // change info nested inside it.
            this.NotifyPropChange(PropertyIds.Columns, propChangeInfo);
        }
        #endregion

        #region IDeserializationCallback Members

        /// <summary>
        /// Completes what the deserialization constructor left out. Each column receives the
        /// current column set, which may still be null, and has its change handler attached.
        /// Derived classes then get OnDeserialization.
        /// </summary>
        void IDeserializationCallback.OnDeserialization(object sender)
        {
            for (int i = 0; i < this.Count; i++)
            {
                UltraTreeNodeColumn column = this[i];

                column.InitColumnSet(this.columnSet);
                column.SubObjectPropChanged += this.SubObjectPropChangeHandler;
            }

            this.OnDeserialization();
        }

        /// <summary>
        /// Called after the object has been deserialized.
        /// </summary>
        protected virtual void OnDeserialization()
        {
        }
        #endregion

        #region UltraTreeNodeColumnEnumerator
        /// <summary>
        /// Implements a type-safe enumerator for UltraTreeNodeColumnCollection
        /// </summary>
        public class UltraTreeNodeColumnEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
        {
            internal UltraTreeNodeColumnEnumerator(TreeColumnsCollection columns) : base(columns)
            {
            }
            /// <summary>
            /// Type-safe version of <see cref="System.Collections.IEnumerator.Current"/>
            /// </summary>
            public UltraTreeNodeColumn Current { get { return (UltraTreeNodeColumn)((IEnumerator)this).Current; } }
        }
        #endregion //UltraTreeNodeColumnEnumerator

        #region IList Members
        bool System.Collections.IList.Contains(object value)
        {
            return this.Contains(value);
        }

        #endregion
    }

    /// <summary>
    /// Collection class for the visible columns. This class assumes that the visible columns are fixed until notified specifically that 
    /// the value has changed. As such, it can be very fast when enumerating through this list as it wont have to re-evaluate the list each 
    /// time.
    /// </summary>
    //  Note that this class does not support modifying the contents
    //  of its list. It is rebuilt automatically by its version check.
    //
    internal class VisibleColumnsCollection 
        :
        Infragistics.Shared.KeyedSubObjectsCollectionBase,
        IList,
        ICollection,
        IEnumerable
    {
        private UltraTreeColumnSet columnSet = null;
        private int initialCapacity = 5;
        
        /// <summary>
        /// Private members used to cache the state of the visible columns.
        /// When this differs from the UltraTreeColumnSet's VisibleColumnsVersion, the collection rebuilds itself.
        /// </summary>
        private int version = -1;

        #region Constructors/Destructors

        /// <summary>
        /// Initializes a new <b>UltraTreeNodeVisibleColumnsCollection</b>
        /// </summary>
        /// <param name="initialCapacity">The initial capacity of the collection</param>
        internal VisibleColumnsCollection(int initialCapacity)
        {
            this.initialCapacity = initialCapacity;
        }

        internal VisibleColumnsCollection(UltraTreeColumnSet columnSet)
        {
            this.columnSet = columnSet;
        }
        #endregion


        /// <summary>
        /// Indexer: Returns the column specified by its key (read-only).
        /// </summary>
        public UltraTreeNodeColumn this[string key]
        {
            get 
            {
                this.VerifyCollection();
                return this.GetItem(key) as UltraTreeNodeColumn; 
            }
        }

        /// <summary>
        /// Indexer: Returns the column specified by its index (read-only).
        /// </summary>
        public UltraTreeNodeColumn this[int index]
        {
            get 
            {
                this.VerifyCollection();
                return this.GetItem(index) as UltraTreeNodeColumn; 
            }
        }

        #region IList Members
        /// <summary>
        /// Returns false.
        /// </summary>
        public bool IsFixedSize
        {
            get { return false;	}
        }
        #endregion 

        #region Properties
        /// <summary>
        /// Return the UltraTreeColumnSet object used by this collection.
        /// </summary>
        public UltraTreeColumnSet ColumnSet
        {
            get { return this.columnSet; }
        }

        /// <summary>
        /// Returns the UltraTree instance used by this collection.
        /// </summary>
        public UltraTree Control
        {
            get { return this.columnSet == null ? null : this.columnSet.Control; }
        }
        #endregion

        #region KeyedSubObjectCollection overrides

        /// <summary>
        /// This object's initial capacity is based on its initialCapacity parameter.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        protected override int InitialCapacity { get { return this.initialCapacity; } }

        /// <summary>
        /// Returns true.
        /// </summary>
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        [Browsable(false)]
        public override bool IsReadOnly { get { return true; } }

        /// <summary>
        /// Checks the version first, so Count, First, Last and the indexers all see the rebuilt
        /// list.
        /// </summary>
        public override int Count
        {
            get
            {
                this.VerifyCollection();
                return base.Count;
            }
        }
        #endregion

        /// <summary>
        /// Returns null when no column is visible.
        /// </summary>
        internal UltraTreeNodeColumn First
        {
            get
            {
                if (this.Count == 0)
                    return null;

                return this[0];
            }
        }

        /// <summary>
        /// Returns null when no column is visible. Otherwise it returns the rightmost visible
        /// column.
        /// </summary>
        internal UltraTreeNodeColumn Last
        {
            get
            {
                if (this.Count == 0)
                    return null;

                return this[this.Count - 1];
            }
        }

        #region GetEnumerator Method

        /// <summary>
        /// Returns an enumerator that can iterate through
        /// a collection of <see cref="UltraTreeNodeColumn">UltraTreeNodeColumns</see>.
        /// </summary>
        /// <returns>An IEnumerator that contains the collection of <see cref="UltraTreeNodeColumn">UltraTreeNodeColumns</see></returns>
        public new UltraTreeNodeVisibleColumnEnumerator GetEnumerator()
        {
            return new UltraTreeNodeVisibleColumnEnumerator(this);
        }
        #endregion

        internal void VerifyCollection()
        {
            // The list is rebuilt only when the column set's VisibleColumnsVersion differs from
            // the cached version. A columnSet is required here. The version is stored last, so if
            // the rebuild throws, the next access tries again.
            if (this.version != this.columnSet.VisibleColumnsVersion)
            {
                this.List.Clear();

                TreeColumnsCollection columns = this.columnSet.Columns;

                ArrayList sortedCols = new ArrayList(columns.Count);

                for (int i = 0; i < columns.Count; i++)
                {
                    UltraTreeNodeColumn c = columns[i];

                    // Only columns whose resolved settings are visible are kept, in the same order
                    // as in Columns. Null entries are skipped. The ArrayList is sized to
                    // Columns.Count, which is an upper bound.
                    if (c != null && c.SettingsResolved.Visible)
                        sortedCols.Add(c);
                }

                UltraTreeNodeColumn[] colsToAdd = sortedCols.ToArray(typeof(UltraTreeNodeColumn)) as UltraTreeNodeColumn[];
                this.List.AddRange(colsToAdd);
                this.version = this.columnSet.VisibleColumnsVersion;
            }
        }

        internal UltraTreeNodeColumn GetColumnFromKey(string key)
        {
            return this.GetItem(key) as UltraTreeNodeColumn;
        }

        #region UltraTreeNodeVisibleColumnEnumerator
        /// <summary>
        /// Implements a type-safe enumerator for UltraTreeNodeColumnVisibleCollection
        /// </summary>
        public class UltraTreeNodeVisibleColumnEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
        {
            internal UltraTreeNodeVisibleColumnEnumerator(VisibleColumnsCollection columns) : base(columns)
            {
            }
            /// <summary>
            /// Type-safe version of <see cref="System.Collections.IEnumerator.Current"/>
            /// </summary>
            public UltraTreeNodeColumn Current { get { return (UltraTreeNodeColumn)((IEnumerator)this).Current; } }
        }
        #endregion //UltraTreeNodeVisibleColumnEnumerator

        #region IList Members
        int System.Collections.IList.Add(object value)
        {
            // The visible list is derived from Columns, so it cannot be edited directly.
            throw new NotSupportedException();
        }

        void System.Collections.IList.Insert(int index, object value)
        {
            throw new NotSupportedException();
        }

        void System.Collections.IList.Remove(object value)
        {
            throw new NotSupportedException();
        }

        object System.Collections.IList.this[int index]
        {
            get
            {
                // Goes through the typed indexer so the version is checked before reading.
                return this[index];
            }
            set
            {
                throw new NotSupportedException();
            }
        }

        void System.Collections.IList.Clear()
        {
            throw new NotSupportedException();
        }

        void System.Collections.IList.RemoveAt(int index)
        {
            throw new NotSupportedException();
        }

        bool System.Collections.IList.Contains(object value)
        {
            return this.Contains(value);
        }
        #endregion
    }
}
