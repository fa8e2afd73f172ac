using System;
using System.ComponentModel;
using System.Collections;
using System.Drawing.Design;
using System.Windows.Forms;
using System.Diagnostics.CodeAnalysis;
using System.Runtime.Serialization;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// A collection of the UltraTreeNodeCell objects that belong to an UltraTreeNode.
	/// </summary>
	[Serializable()]
	[ListBindable(false)]
	public class TreeNodeCellsCollection : Infragistics.Shared.KeyedSubObjectsCollectionBase, ISerializable, IDeserializationCallback
	{
		#region Private Members		
		private UltraTreeNode node = null;
		private int initialCapacity = 5;
		#endregion Private Members

		#region Consructor/Destructors

		internal TreeNodeCellsCollection( int initialCapacity )
		{
			this.initialCapacity = initialCapacity;
		}

		internal TreeNodeCellsCollection( UltraTreeNode node )
		{
			this.node = node;
		}

		#endregion Consructor/Destructors

		#region Constructor/Destructors for serialization

		/// <summary>
		/// Constructor for serialization.
		/// </summary>
		/// <param name="info">Serialization Info</param>
		/// <param name="context">Streaming Context</param>
		protected TreeNodeCellsCollection(SerializationInfo info, StreamingContext context)
		{
			// Every entry whose value is a cell is added in the order it is stored. The remaining
			// entries are matched by name.
			foreach( SerializationEntry entry in info )
			{
				if ( entry.Value is UltraTreeNodeCell )
				{
					UltraTreeNodeCell cell = (UltraTreeNodeCell)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof(UltraTreeNodeCell), null );

					if ( cell != null )			
						base.InternalAdd( cell );
				}
				else
				{
					switch ( entry.Name )
					{
						case "Count":

							// The capacity is never lowered below the default of 5.
							this.initialCapacity = Math.Max( this.initialCapacity, (int)Infragistics.Shared.Serialization.Utils.DeserializeProperty( entry, typeof(int), this.initialCapacity ));
							break;

						case "Tag":
						{
							this.DeserializeTag(info, "Tag");
							break;
						}
					}
				}
			}
		}

		#endregion	// Constructors/Destructors for serialization

		#region GetObjectData
		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// Cells are written under their index as the name. The constructor finds them by value
			// type, not by name.
			info.AddValue("Count", this.Count);

			for (int i = 0; i < this.Count; i++)
				info.AddValue(i.ToString(), this[i]);

			this.SerializeTag(info);

		}
		#endregion //GetObjectData

		#region Methods

		/// <summary>
		/// Accesses the element with the specified key.
		/// </summary>
		public UltraTreeNodeCell this[string key]
		{
			get
			{
				// Every indexer syncs first, so the list position of a cell equals its column's
				// Index before GetCell reads it.
				this.SynchronizeWithColumnsCollection();

				UltraTreeNodeColumn column = this.node.DataColumns[key];

				return this.GetCell( column.Index );
			}
		}

		/// <summary>
		/// Accesses the element at the specified index.
		/// </summary>
		public UltraTreeNodeCell this[int index]
		{
			get
			{
				this.SynchronizeWithColumnsCollection();
				
				return this.GetCell( index );
			}
		}

		/// <summary>
		/// Accesses the element for the specified column.
		/// </summary>
		public UltraTreeNodeCell this[UltraTreeNodeColumn column]
		{
			get
			{
				this.SynchronizeWithColumnsCollection();

				return this.GetCell( column.Index );
			}
		}

		/// <summary>
		/// Returns <b>true</b> if fixed size, <b>false</b> otherwise.
		/// </summary>
		public bool IsFixedSize
		{
			get
			{
				return false;
			}
		}

		/// <summary>
		/// The node the collection is associated with.
		/// </summary>
		public UltraTreeNode Node
		{
			get
			{
				return this.node;
			}
		}

		/// <summary>
		/// The UltraTree that the collection is associated with.
		/// </summary>
		public UltraTree Control
		{
			get
			{
				if ( this.node == null )
					return null;

				return this.node.Control;
			}
		}

		#region InitialCapacity
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		protected override int InitialCapacity { get { return this.initialCapacity; } }
		#endregion //InitialCapacity

		#region IsReadOnly
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public override bool IsReadOnly { get{ return true; } }
		#endregion //IsReadOnly

		/// <summary>
		/// Returns an empty string. (Overridden).
		/// </summary>
		public override string ToString()
		{
			return string.Empty;  
		}

		#region GetEnumerator
		/// <summary>
		/// Returns an enumerator that can iterate throught the collection.
		/// </summary>
		/// <returns>An UltraTreeNodeCellEnumerator.</returns>
		public UltraTreeNodeCellEnumerator GetEnumerator()
		{
			return new UltraTreeNodeCellEnumerator(this);
		} 
		#endregion GetEnumerator

		#region UltraTreeNodeCellEnumerator Class

		/// <summary>
		/// The enumerator for the TreeNodeCellsCollection.
		/// </summary>
		/// <seealso cref="TreeNodeCellsCollection.GetEnumerator"/>
		public class UltraTreeNodeCellEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
		{
			// internal constructor
			internal UltraTreeNodeCellEnumerator( TreeNodeCellsCollection cells ) : base( cells )
			{
			}

			/// <summary>
			/// Returns the current UltraTreeNodeCell.(See IEnumerator.Current)
			/// </summary>
			/// <returns></returns>
			public UltraTreeNodeCell Current
			{
				get
				{
					return (UltraTreeNodeCell) ( (System.Collections.IEnumerator) this ) .Current ;
				}
			}
		}
		#endregion UltraTreeNodeCellEnumerator Class

		internal int AddHelper( UltraTreeNodeColumn column, bool notify )
		{
			UltraTreeNodeCell cell = new UltraTreeNodeCell( this.Node, column );

			// The handler is attached before the cell is added, so changes made during
			// InitNodeAndColumn are passed on as well.
			cell.SubObjectPropChanged += new Infragistics.Shared.PropChangeEventHandler(this.SubObjectPropChangeHandler);

			int index = InternalAdd( cell );

			cell.InitNodeAndColumn( this.node, column );

			if ( notify )
				NotifyPropChange( PropertyIds.Cells );

			return index;
		}

		private void InsertHelper( int index, UltraTreeNodeCell cell, bool notify )
		{
			cell.SubObjectPropChanged += new Infragistics.Shared.PropChangeEventHandler(this.SubObjectPropChangeHandler);

			InternalInsert( index, cell );

			if ( notify )
				NotifyPropChange( PropertyIds.ColumnSets);
		}

		private void RemoveHelper( UltraTreeNodeCell cell, bool notify )
		{
			cell.SubObjectPropChanged -= new Infragistics.Shared.PropChangeEventHandler(this.SubObjectPropChangeHandler);

			InternalRemove( cell );

			if ( notify )
				NotifyPropChange( PropertyIds.ColumnSets);
		}		

		internal bool ShouldSerialize()
		{
			return this.Count > 0 || this.ShouldSerializeTag( );
		}

		/// <summary>
		/// Keeps the list aligned so that slot i holds the cell for data column i, or null if no
		/// cell exists yet. Cells whose column has a negative Index are dropped. Cells sitting past
		/// their column's slot have the previous slot removed, and cells sitting before it have
		/// nulls inserted ahead of them. Finally the list is trimmed or padded with nulls to the
		/// column count. With no columns, or an empty column set, all cells are cleared.
		/// </summary>
		internal void SynchronizeWithColumnsCollection()
		{
			TreeColumnsCollection columns = this.node.DataColumns;

			if( columns == null )
			{
				this.InternalClear();
				return;
			}
		
			int count	= columns.Count;
		
			ArrayList dataList = this.List;

			if( columns.Count == 0 )
			{
				this.InternalClear();
				return;
			}
		
			for( int i = 0 ; i < dataList.Count ; i++ )
			{
				if ( dataList[i] != null )
				{
					UltraTreeNodeCell itemCell = dataList[i] as UltraTreeNodeCell;
					UltraTreeNodeColumn itemColumn = itemCell.Column;
					int itemColumnIndex = itemColumn.Index;
					if( itemColumnIndex < 0 )
					{
						this.InternalRemove( i );
						// Steps back so the item that moved into slot i is examined next.
						i--;
					}
					else if( itemColumnIndex < i )
					{
						this.InternalRemove( i - 1 );
						// Steps back two slots so the loop looks again at the entry that now sits
						// at i-1.
						i -= 2;
					}
					else if ( itemColumnIndex > i )
					{
						dataList.Insert( i, null );
					}
				}
			}

			if( count < dataList.Count )
			{
				dataList.RemoveRange( count, dataList.Count - count );
			}
			else if( count > dataList.Count )
			{
				while( count > dataList.Count )
				{
					dataList.Add( null );
				}
			}
		}

		/// <summary>
		/// Creates the cell on first access and stores it in its slot. The index must already be in
		/// range, which the callers make sure of by syncing first.
		/// </summary>
		private UltraTreeNodeCell GetCell( int index )
		{
			UltraTreeNodeCell cell = this.List[index] as UltraTreeNodeCell;
			
			if ( null == cell )
			{
				UltraTreeNodeColumn column = this.node.DataColumns[index];

				cell = new UltraTreeNodeCell( this.node, column );

				cell.SubObjectPropChanged += new Infragistics.Shared.PropChangeEventHandler(this.SubObjectPropChangeHandler);
				
				this.List[index] = cell;
			}
			return cell;
		}

		internal bool HasCell(UltraTreeNodeColumn column)
		{
			if (column == null)
				throw new ArgumentNullException("column");

			this.SynchronizeWithColumnsCollection();

			// A column that does not belong to the node, or lies beyond the list, has no cell.
			// HasCell never creates one.
			if (column.Index < 0 || column.Index >= this.List.Count)
				return false;

			UltraTreeNodeCell cell = this.List[ column.Index ] as UltraTreeNodeCell;
        
			return !( cell == null );
		}

		/// <summary>
		/// Responds to a change in a subordinate object that may affect this object.
		/// </summary>
		/// <param name="propChangeInfo">Identifies the source of the change and
		/// describes the change that occurred. This PropChangeInfo object may
		/// have a chain of PropChangeInfo objects identifying the full sequence
		/// of changes that have occurred.
		/// </param>
		protected override void OnSubObjectPropChanged(Infragistics.Shared.PropChangeInfo propChangeInfo)
		{
			this.NotifyPropChange(PropertyIds.Columns, propChangeInfo);
		}

		#region IList.this[int index]

		/// <summary>
		/// Returns or sets the element at the specified index.
		/// </summary>
		public override object GetItem(int index)
		{
			// Synchronize the cells collection with columns like the indexer
			// (this[int]) does.
			//
			this.SynchronizeWithColumnsCollection( );

			return this.GetCell( index );
		}

		#endregion //IList.this[int index]

		void IDeserializationCallback.OnDeserialization(object sender)
		{
			this.OnDeserialization();
		}
		
		/// <summary>
		/// Hook method called after a collection has been deserialized
		/// </summary>
		/// <remarks>
		/// <p class="note"><b>Note</b> This method should be overridden by callers who wish
		/// to perform some initialization logic after a deserialization has occurred.</p>
		/// </remarks>
		protected virtual void OnDeserialization()
		{
		}

		#endregion Methods
	}
}
