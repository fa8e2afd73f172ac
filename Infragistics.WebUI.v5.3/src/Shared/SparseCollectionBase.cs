/*
 * Supplies the storage and bookkeeping behind collections whose items live in a SparseArray. Each
 * collection owns one SparseCollectionArray, which forwards the array's per-item owner-data reads
 * and writes back to a Hashtable here, keyed by item and created on first use. Subclasses build
 * their public add, insert and remove methods on the protected Internal helpers. Those helpers
 * reject null items and keep the owner-data table in step: removing an item drops its entry, and
 * clearing drops the whole table.
 */
namespace Infragistics.WebUI.Shared
{
	using System;
	using System.Collections;
	using System.ComponentModel;

	public abstract class SparseCollectionBase : ICollection
	{
		public abstract bool IsReadOnly { get; }

		protected SparseCollectionBase()
		{
			// Created in the constructor, so every other member can rely on the array being
			// non-null.
			sparseArray = new SparseCollectionArray( this );
		}

		public virtual object GetItem(int index)
		{
			return this.SparseArray[index];
		}

		public virtual object SyncRoot
		{
			get
			{
				return this.SparseArray.SyncRoot;
			}
		}

		public virtual bool IsSynchronized
		{
			get
			{
				return this.SparseArray.IsSynchronized;
			}
		}

		public virtual int Count
		{
			get
			{
				return this.SparseArray.Count;
			}
		}

		[
		Browsable(false),
		DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden),
		]
		public virtual object[] All
		{
			get
			{
				// The getter fills a newly made array, so changing the returned array does not
				// change the collection.
				object[] items = this.CreateArray();
				this.SparseArray.CopyTo( items, 0 );

				return items;
			}
			set
			{
				// Replacing the contents is refused on read-only collections. Otherwise all items
				// and all owner data are dropped before the new items are added.
				if ( this.IsReadOnly )
					throw new NotSupportedException();

				this.SparseArray.Clear();
				this.OnCleared();
				
				this.SparseArray.AddRange( value );
			}
		}

		public virtual void CopyTo(Array array, int index)
		{
			this.SparseArray.CopyTo( array, index );
		}

		public bool Contains(Object obj)
		{
			// Relies on IndexOf returning a negative value when the object is absent.
			return this.IndexOf( obj ) >= 0 ;
		}

		public virtual int IndexOf(Object obj)
		{
			return this.SparseArray.IndexOf( obj );
		}

		System.Collections.IEnumerator IEnumerable.GetEnumerator()
		{
			return this.SparseArray.GetEnumerator();
		}

		protected virtual object[] CreateArray()
		{
            // Sized to Count. An override can return an array of a narrower element type, which
            // the All getter fills the same way.
            return new object[this.Count];
		}

		protected int InternalAdd(object obj)
		{
			// Null items are refused before they reach the array, so every stored item can also
			// serve as a Hashtable key for owner data.
			if ( null == obj )
				throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_16"));

			return this.SparseArray.Add( obj );
		}

		protected void InternalInsert(int index, object obj)
		{
			if ( null == obj )
				throw new ArgumentNullException(SR.GetString("LE_ArgumentNullException_16"));

			this.SparseArray.Insert( index, obj );
		}

		protected void InternalClear()
		{
			this.SparseArray.Clear();
			this.OnCleared();
		}

		protected void InternalRemove(object item)
		{
			this.SparseArray.Remove( item );
			this.OnItemRemoved( item );
		}

		protected void InternalRemove(int index)
		{
			// The item is read before RemoveAt, because afterwards that index holds the next item
			// or nothing, and the item's owner-data entry could no longer be found.
			object item = this.SparseArray[ index ];
			this.SparseArray.RemoveAt( index );
			this.OnItemRemoved( item );
		}

		protected void InternalAddRange(System.Collections.ICollection collection)
		{
			this.SparseArray.AddRange( collection );
		}

		private class SparseCollectionArray : SparseArray
		{
			SparseCollectionBase sparseCollection = null;

			/// <summary>
			/// Keeps a back reference, so the array's owner-data calls land in the collection's
			/// table.
			/// </summary>
			internal SparseCollectionArray(SparseCollectionBase sparseCollection) : base(true)
			{
				this.sparseCollection = sparseCollection;
			}

			protected override object GetOwnerData(object item)
			{
                return this.sparseCollection.GetOwnerData(item);
			}

			protected override void SetOwnerData(object item, object ownerData)
			{
                this.sparseCollection.SetOwnerData(item, ownerData);
			}
		}

		private SparseArray SparseArray
		{
			get { return this.sparseArray; }
		}

		private Hashtable OwnerDataTable
		{
			get
			{
				// Built on demand, so a collection whose array never stores owner data carries no
				// table.
				if ( null == this.ownerDataTable )
					this.ownerDataTable = new Hashtable();

				return this.ownerDataTable;
			}
		}

		internal object GetOwnerData(object item)
		{
			return this.OwnerDataTable[item];
		}

		internal void SetOwnerData(object item, object ownerData)
		{
			// Keyed by the item itself, so two items that are equal by Equals and GetHashCode
			// share one entry.
			this.OwnerDataTable[item] = ownerData;
		}

		private void OnItemRemoved(object item)
		{
			// Reads the field rather than the property, so a removal never creates a table just to
			// find nothing in it.
			if ( null != this.ownerDataTable && 
				this.ownerDataTable.ContainsKey( item ) )
				this.ownerDataTable.Remove( item );
		}

		private void OnCleared()
		{
			if ( null != this.ownerDataTable )
			{
				this.ownerDataTable.Clear();
				// Set to null instead of being kept empty; the property rebuilds the table on next
				// use.
				this.ownerDataTable = null;
			}
		}

		SparseCollectionArray sparseArray = null;
		Hashtable ownerDataTable = null;
	}
}
