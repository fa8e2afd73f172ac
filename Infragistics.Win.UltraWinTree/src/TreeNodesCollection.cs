using System;
using Infragistics.Shared.Serialization;
using Infragistics.Shared;
using System.ComponentModel;
using System.Collections;
using Hashtable = System.Collections.Hashtable;
using System.Runtime.Serialization;
using System.Drawing;
using System.Windows.Forms;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
	#region TreeNodesCollection Class

	/// <summary>
	/// Represents a collection of tree nodes.
	/// </summary>
	[System.Serializable()]
	[ListBindable( false )]
    public class TreeNodesCollection : KeyedSubObjectsCollectionBase, IList, ISerializable, IComparer, IDeserializationCallback	
	{
		#region Member Variables

		// The UltraTree control that 'owns' this collection.
		// 
		private UltraTree owningControl				= null;

		// The initial capacity of the collection.
		//	
		private int initialCapacity					= 5;

		// The parent node of the collection. This member variable is null, if
		// this collection belongs to the UltraTree control and not a node.
		// 
		private UltraTreeNode parentNode			= null;

		// The index to use for the checked option button.
		// 
		private int checkedOptionButtonIndex		= -1;

		// The override object for this collection.
		//
		private Override		overrideObj			= null;

		#region Binding Related Members

		// The data source for this collection.
		//
		private object			dataSource			= null;

		// The data member for this collection.
		//
		// NOTE: this is an internal member since other classes
		//	     will access it.
		//
		internal string			dataMember			= String.Empty;

		// The binding info for this collection.
		//
		private BindingInfo		bindingInfo			= null;

		// This member is true if the bound nodes
		// in this collection are dirty and need 
		// to be repopulated.
		//
		private bool			boundNodesDirty		= true;

		// This member is true if this collection 
		// is bound and VerifyBoundNodes
		// has been called.
		// 
		private bool			inVerifyBoundNodes	= false;

		// The data List for this collection.
		//
		private IList			dataList			= null;

		// The prop descriptor info associated with
		// the datalist.
		//
		private Infragistics.Win.UltraWinTree.PropertyDescriptorInfo propertyDescriptorInfo = null;

		// The array of bound nodes.
		// 
		private NodeSparseArray	boundNodeList		= null;

		// The last column set this collection
		// contained.
		//
		private UltraTreeColumnSet lastParentColumnSet	= null;

		// The version of the column set the
		// last time this collection verified
		// its bound nodes.
		//
		private int lastListColumnVersion				= 0;

		// The last column structure version this
		// collection recorded.
		//
		private int lastColumnStructureVersion			= 0;

		// The binding info manager info for this collection.
		//
		private BindingInfoManager bindingInfoManager	= null;

		// This member is true if the contents of the
		// collection are band nodes.
		//
		private bool isBandNodesCollection				= false;

		// The cached nodes.
		//
		private Hashtable cachedNodesHashtable			= null;

		// The last index we looked at in the column sets.
		//
		private int lastColumnSetIndex					= -1;

		// The column sort version of the display columns.
		//
		private int columnSortVersion					= 0;

		// The data list version.
		//
		internal int dataListVersion					= 0;
		#endregion // Binding Related Members

		#endregion // Member Variables

		#region Constructors

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="initialCapacity"></param>
		internal TreeNodesCollection( int initialCapacity )
		{
			// Replaces the field default of 5, so the base collection starts with the capacity the
			// caller asks for.
			this.initialCapacity = initialCapacity;
		}		

		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="owningControl"></param>
		/// <param name="parentNode"></param>
		internal TreeNodesCollection(
			UltraTree owningControl,
			UltraTreeNode parentNode )
		{
			this.owningControl = owningControl;
			this.parentNode = parentNode;

			// The root collection of a control starts with a larger capacity.
			//
			if ( null != owningControl && null == this.parentNode )
			{
				// Only a control's root collection, with no parent node, gets 50. Child
				// collections keep the field default of 5.
				this.initialCapacity = 50;
			}
		}

		/// <summary>
		/// Helper method to compare the node at the specified index with the specified node.
		/// </summary>
		/// <param name="node"></param>
		/// <param name="compare"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		private int CompareNodeAtIndex( UltraTreeNode node, System.Collections.IComparer compare, int index )
		{
			// With no comparer, the node's own IComparable decides. Either result has its sign
			// flipped for Descending.
			int ret = null != compare
				? compare.Compare( node, this[index] )
				: ( (IComparable)node ).CompareTo( this[index] );

			// If the sortype if descending then flip the result.
			//
			if ( SortType.Descending == this.SortResolved )
				ret *= -1;

			return ret;
		}

		/// <summary>
		/// Helper method to insert a new node in a sorted collection.
		/// </summary>
		/// <param name="node"></param>
		/// <param name="compare"></param>
		private void InsertSortedHelper( UltraTreeNode node, System.Collections.IComparer compare )
		{
			// If there's nothing in the collection yet then add the node.
			//
			if ( 0 == this.Count )
			{
				this.AddNodeToCollection( node, true );
				return;
			}

			int compareToValue;

			// If only one node is in the collection already then
			if ( 1 == this.Count )
			{
				// if the new node is greater or same as the item in the collection then
				// add the node, otherwise insert it before the first node in the collection.
				//
				compareToValue = this.CompareNodeAtIndex( node, compare, 0 );
				// Equal nodes go after the existing one, so nodes with the same sort value stay in
				// the order they were added.
				if ( 0 == compareToValue || compareToValue > 0 )
					this.AddNodeToCollection( node, true );
				else
					this.InsertNodeHelper( 0, node, true );

				return;
			}

			// If new node is the smallest node
			//
			if ( this.CompareNodeAtIndex( node, compare, 0 ) < 0 )
			{
				this.InsertNodeHelper( 0, node, true );
				return;
			}

			// Otherwise if the new node is greator than or same as the last node
			//
			if ( this.CompareNodeAtIndex( node, compare, this.Count - 1 ) >= 0 )
			{
				this.AddNodeToCollection( node, true );
				return;
			}

			// If there are only two nodes in the collection then add it at the
			// end of it. We already verified that it is not less than the first
			// node or greater than or equal to the last node.
			//
			if ( 2 == this.Count )
			{
				this.InsertNodeHelper( 1, node, true );
				return;
			}

			// Otherwise perform binary search for the node after which the new node
			// should be inserted.
			//
			int left = 0, right = this.Count - 1;
			// The first guess is the midpoint. For example, with 7 items left is 0, right is 6 and
			// the guess is 3. Because the ends were already checked, guess-1 and guess+1 stay
			// inside the list.
			int guess = ( right - left ) >> 1;
			int dist = 0;

			bool done = false;
			while ( ! done )
			{
				// Compare the node after the node at the guessed location.
				//
				if ( ( this.CompareNodeAtIndex( node, compare, guess   ) > 0 && 
					   this.CompareNodeAtIndex( node, compare, guess+1 ) < 0 ) ||
					 ( this.CompareNodeAtIndex( node, compare, guess   ) < 0 && 
					   this.CompareNodeAtIndex( node, compare, guess+1 ) > 0 ) )
				{
					this.InsertNodeHelper( guess+1, node, true );
					return;
				}

				// Compare the node before the node at the guessed location.
				//
				if ( ( this.CompareNodeAtIndex( node, compare, guess   ) > 0 && 
					   this.CompareNodeAtIndex( node, compare, guess-1 ) < 0 ) ||
					 ( this.CompareNodeAtIndex( node, compare, guess   ) < 0 && 
					   this.CompareNodeAtIndex( node, compare, guess-1 ) > 0 ) )
				{
					this.InsertNodeHelper( guess, node, true );
					return;
				}

				// If the node at the guessed location is the same as the new node then
				// insert the node before the node at the guessed location.
				//
				if ( 0 == this.CompareNodeAtIndex( node, compare, guess ) )
				{
					this.InsertNodeHelper( guess, node, true );
					return;
				}

				// If the new node is greator than the node at the guessed location then set
				// the left to the guessed location other wise set the right
				// to the guessed location.
				//
				if ( this.CompareNodeAtIndex( node, compare, guess ) > 0 )
					left = guess;
				else
					right = guess;

				// Find the new distance.
				//
				dist = ( right - left ) >> 1;

				// Set the new guess.
				//
				guess = left + dist;

				// If left and right are same then we are done.
				//
				if ( left == right )
				{
					done = true;
				}
			}
		}

		/// <summary>
		/// Helper method to insert a node in a sorted collection.
		/// </summary>
		/// <param name="node"></param>
		/// <returns></returns>
		internal bool InsertSorted( UltraTreeNode node )
		{
			// A child collection uses its own resolved sort and comparer. The root collection
			// checks a level-0 node override first and then the control's Override.
			if ( null != this.ParentNode )
			{
				if ( SortType.Ascending == this.SortResolved ||
					SortType.Descending == this.SortResolved )
				{
					this.InsertSortedHelper( node, this.SortComparerResolved );
					return true;
				}
			}
			else
			{
				if ( this.Control.HasNodeLevelOverride( 0 ) &&
					this.Control.NodeLevelOverrides[0].ShouldSerializeSort( ) )
				{
					if ( SortType.Ascending == this.Control.NodeLevelOverrides[0].Sort ||
						SortType.Descending == this.Control.NodeLevelOverrides[0].Sort )
					{
						this.InsertSortedHelper( node, this.Control.SortComparerResolved );
						return true;
					}
				}
				else
				{
					if ( SortType.Ascending == this.Control.Override.Sort ||
						SortType.Descending == this.Control.Override.Sort )
					{
						this.InsertSortedHelper( node, this.Control.SortComparerResolved );
						return true;
					}
				}
			}

			// False tells AddNodeHelper that no sort applies, so the node is appended at the end.
			return false;
		}
		
		/// <summary>
		/// Constructor
		/// </summary>
		/// <param name="owningControl"></param>
		/// <param name="parentNode"></param>
		/// <param name="keys"></param>
		internal TreeNodesCollection(
			UltraTree owningControl,
			UltraTreeNode parentNode,
			string[] keys )
		{
			this.owningControl = owningControl;
			this.parentNode = parentNode;
			
			// Every key goes through the public Add, so each one is checked for uniqueness and is
			// also used as the node's text.
			for ( int i = 0; i < keys.Length; i++ )
			{
				this.Add( keys[i] );
			}
		}

		/// <summary>
		/// Applies the sort changes.
		/// </summary>
		internal void ApplySort( )
		{
			// A collection with no control cannot resolve a sort, so nothing happens.
			if ( null == this.Control )
				return;

			if ( SortType.Ascending == this.SortResolved ||
				SortType.Descending == this.SortResolved )
			{
				// After sorting, the control's cached visible node list no longer matches, so it
				// is marked dirty.
				this.Sort( );

				if ( null != this.Control )
					this.Control.VisibleNodesManager.IsDirty = true;
			}
		}

		/// <summary>
		/// Sorts the node collection.
		/// </summary>
		internal void Sort( )
		{
			// Sorting fewer than two items would change nothing. The collection itself is the
			// IComparer, so column sets, sort comparers and the Descending setting all take part.
			if ( this.Count > 1 )
			{
				// Use this collection as the comparer, which uses the sort comparers and
				// CompareTo implementations on the actual nodes.
				//
				this.List.Sort( this );
			}
		}

		#endregion // Constructors

		#region Serialization Constructor

		/// <summary>
		/// Serialization method
		/// </summary>
		/// <param name="info"></param>
		/// <param name="context"></param>
		protected TreeNodesCollection( SerializationInfo info, StreamingContext context )
		{
			// Node entries are recognized by their type, not their name, and are added in stream
			// order. All other entries are matched by name.
			foreach( SerializationEntry entry in info )
			{
				if ( null != entry.ObjectType &&
					( entry.ObjectType == typeof( UltraTreeNode ) ||
					entry.ObjectType.IsSubclassOf( typeof( UltraTreeNode ) ) ) )
				{
					UltraTreeNode node = (UltraTreeNode)Utils.DeserializeProperty( entry, typeof( UltraTreeNode ), null );

					// InternalAdd is used instead of Add, so no bound check and no sorted insert
					// happen while the collection is being deserialized.
					if ( null != node )
						this.InternalAdd( node );
					continue;
				}

				switch ( entry.Name )
				{
					case "Count" :
						// The stored Count can only raise the capacity and never lowers it below
						// the current value.
						this.initialCapacity = Math.Max( this.initialCapacity,
							(int)Utils.DeserializeProperty( entry, typeof( int ),
							this.initialCapacity ) );
						break;
					case "Tag":
						this.DeserializeTag( entry );
						break;
					case "Override":
						this.overrideObj = ( Override )Utils.DeserializeProperty( entry, typeof( Override ),
								this.Override );
						break;
					case "CheckedOptionButtonIndex" :
						this.checkedOptionButtonIndex = (int)Utils.DeserializeProperty
							( entry, typeof( int ), this.CheckedOptionButtonIndex );
						break;
				}
			}
		}

		#endregion //Serialization Constructor

		#region ISerializable Members

		void ISerializable.GetObjectData(SerializationInfo info, StreamingContext context)
		{
			// Count is written first so the reader can size the list. Each node is stored under
			// its index as a name ("0", "1", ...).
			Utils.SerializeProperty( info, "Count", this.Count );

			for ( int i = 0; i < this.Count; i++ )
			{
				Utils.SerializeProperty( info, i.ToString(), this[i] );
			}

			this.SerializeTag( info );

			if ( this.ShouldSerializeOverride( ) )
				Utils.SerializeProperty( info, "Override", this.Override );

			// -1 means no option button is checked, so it is not written and the reader keeps its
			// default of -1.
			if ( this.checkedOptionButtonIndex != -1 )
				Utils.SerializeProperty( info, "CheckedOptionButtonIndex", this.checkedOptionButtonIndex );
		}
		#endregion //ISerializable Members

		#region IList Members

		object IList.this[int index] 
		{
			get 
			{
				// Every indexed read first repopulates bound nodes if needed and re-sorts if the
				// column sort changed, so the indexes refer to the current contents.
				this.VerifyBoundNodes();
                this.VerifyColumnSortVersion();

				return this.GetItem( index );
			}

			set
			{
				UltraTreeNode node =
					this.GetNodeFromObject(value);
				
				// We're going to replace the value, so let's remove the existing child
				// then insert
				this.RemoveAt( index );
				this.InsertNodeHelper ( index, node, true );
			}
		}

		/// <summary>
		/// Returns false. Indicates whether the collection is fixed size.
		/// </summary>
		[LocalizedDescription("LD_TreeNodesCollection_P_IsFixedSize")]
		[LocalizedCategory("LC_Data")]
		public bool IsFixedSize 
		{
			get 
			{
				return false;
			}
		}
		
		/// <summary>
		/// Adds an item to the collection. The item must be of type UltraTreeNode.
		/// This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="value">The item to add to the collection.</param>
		public int Add( object value ) 
		{			
			// Anything that is not an UltraTreeNode is rejected before any bound check or state
			// change.
			if( ! ( value is UltraTreeNode ) ) 
				throw new System.ArgumentException( SR.GetString("LER_Exception_2", 
					typeof( UltraTreeNode ).ToString() ) );

			VerifyCanAdd();

			// The control is taken again from the parent node, in case the parent was moved to
			// another tree after this collection was created.
			if( null != this.ParentNode && this.owningControl != this.ParentNode.Control ) 
				this.owningControl = this.ParentNode.Control;

			UltraTreeNode node = 
				this.GetNodeFromObject(value);

			// False for internallyCreatedNode makes AddNodeHelper check the keys of the node and
			// of all its descendants.
			int idx = this.AddNodeHelper( node, true, false );
			
			if ( null != node)
				node.SetParent( this.parentNode );

			return idx;
		}

		/// <summary>
		/// Adds a node to the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="node"></param>
		/// <returns></returns>
		public int Add( UltraTreeNode node )
		{
			return this.Add( (object)node );
		}

		/// <summary>
		/// Remove an item from the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="value">The node to remove from the collection.</param>
		void IList.Remove( object value ) 
		{
			this.Remove( this.GetNodeFromObject(value) );
		}

		/// <summary>
		/// Returns whether the collection contains the specified item.
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		bool IList.Contains( object value )
		{
			return base.Contains( value );
		}

		/// <summary>
		/// Removes the item at the specified index in the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="index">The zero-based index of the item to remove from the collection.</param>
		public void RemoveAt(int index)
		{ 
			// The node is looked up through the verifying indexer, so bound nodes are refreshed
			// before the removal.
			this.Remove( this[index] );
		}

		/// <summary>
		/// Helper to verify that the given value is an Ultratreenode and initializes if needs to be.
		/// </summary>
		/// <param name="value"></param>
		/// <returns></returns>
		private UltraTreeNode GetNodeFromObject(object value)
		{
			UltraTreeNode node = value as UltraTreeNode;
			if ( null == node )
			{
				throw new System.ArgumentException( SR.GetString( "LE_V3_Exception_43" ) );
			}

			// A node that has no control yet takes this collection's control. A node that already
			// belongs to another control is rejected later, in InternalAdd or InternalInsert.
			if ( null == node.Control )
				node.InitControl( this.owningControl );
			
			return node;
		}
        
		/// <summary>
		/// Inserts a node at a specified index. If the index is less then zero or 
		/// greater then or equal to the collection count an exception is thrown.
		/// </summary>
		/// <param name="index"></param>
		/// <param name="value"></param>
		public void Insert( int index, object value )
		{
			// Insert checks the bound state first, so a bound collection throws before the node is
			// changed.
			this.VerifyCanAdd();

			this.InsertNodeHelper( index, 
				this.GetNodeFromObject( value ),
				true );
		}
		
		#endregion // IList Members

		#region InitControl

		/// <summary>
		/// Initializes the node's control property
		/// </summary>
		/// <param name="control"></param>
		internal void InitControl( UltraTree control )
		{
			if ( null != overrideObj )
			{

				// The override is only initialized if it already exists. Reading Override here
				// would create one.
				this.Override.InitControl( control );
			}

			this.owningControl = control;

			UltraTreeNode node;

			NodeEnumerator e = this.GetEnumerator();

			while ( e.MoveNext() )
			{
				node = e.Current;

				node.InitControl( control );

				// Only the root collection resets levels from 0 for the whole subtree and makes
				// sure its capacity is at least 50.
				if ( null == this.parentNode )
				{
					this.initialCapacity = Math.Max( this.initialCapacity, 50 );
					this.SetLevelAndVerifyDescendantLevels( node );
				}
			}
		}
			
		#endregion
		
		#region Indexed Properties

		/// <summary>
		/// Gets or sets the item at the specified index.
		/// </summary>
		/// <param name="index"></param>
		/// <returns></returns>
		public UltraTreeNode this[int index]
		{
			get
			{
				this.VerifyBoundNodes();
                this.VerifyColumnSortVersion();

				return (UltraTreeNode)this.GetItem( index );
			}

			set
			{
				UltraTreeNode node =
					this.GetNodeFromObject(value);
				
				// We're going to replace the value, so let's remove the existing child
				// then insert
				this.RemoveAt( index );
				this.InsertNodeHelper ( index, node, true );
			}

		}
		
		/// <summary>
		/// Gets the item with the specified key. 
		/// </summary>
		/// <param name="key">The item key.</param>
		/// <value>The item.</value>
		/// <returns>The node with the specified key.</returns>
		public UltraTreeNode this[string key]
		{
			get
			{
				this.VerifyBoundNodes();
                this.VerifyColumnSortVersion();

				// Lookup by key also verifies bound nodes first, so keys of nodes created from
				// data can be found.
				return (UltraTreeNode)this.GetItem( key );
			}
		}
		
		/// <summary>
		/// This method always returns an empty string. 
		/// </summary>
		/// <returns>An empty string.</returns>
		public override string ToString() 
		{
			return "";
		}

		#endregion //Indexed Properties

		#region InitialCapacity
		[ DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden) ]
		[ Browsable( false ) ]
		protected override int InitialCapacity
		{
			get { return this.initialCapacity; }
		}
		#endregion //InitialCapacity

		#region Control
		/// <summary>
		/// Returns the control.
		/// </summary>
        [LocalizedDescription("LD_TreeNodesCollection_P_Control")]
        [LocalizedCategory("LC_Data")]
        public UltraTree Control
		{
			get { return this.owningControl; }
		}

		#endregion Control

		#region Add

		/// <summary>
		/// Adds a new node to the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <returns></returns>
		public UltraTreeNode Add()
		{
			this.VerifyCanAdd();

			// A node added through the public parameterless Add also becomes the active node,
			// without the usual activation notification.
			UltraTreeNode node = this.InternalAdd();
			if ( null != this.Control )
				this.Control.SetActiveNode( node, false );
			return node;
		}
		
		/// <summary>
		/// Creates a new tree node and adds it to the collection.
		/// </summary>
		/// <returns></returns>
		internal UltraTreeNode InternalAdd()
		{
			UltraTreeNode node = new UltraTreeNode(this.owningControl, this.parentNode);
			this.AddNodeHelper( node, true, true );
			return node;
		}

		/// <summary>
		/// Adds a new node to the collection. The node's key and text properties are set to the specified string.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="key">The key and text for the new node.</param>
		/// <returns>The newly added node.</returns>
		public UltraTreeNode Add(string key)
		{
			this.VerifyCanAdd();

			// The key is used as the text as well.
			UltraTreeNode node = this.Add( key, key );

			return node;
		}
		
		/// <summary>
		/// Adds a new node to the collection. The node's key and text are set to the specified strings.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="key">The key for the new node.</param>
		/// <param name="text">The text for the new node.</param>
		/// <returns>The newly added node.</returns>
		public UltraTreeNode Add(string key, string text)
		{
			this.VerifyCanAdd();

			// The key is checked before the node is built, so a duplicate key leaves the
			// collection unchanged.
			this.ValidateKeyDoesNotExist( key );

			UltraTreeNode node = new UltraTreeNode(this.owningControl, this.parentNode, key, text);

			this.AddNodeHelper( node, true, true );

			return node;
		}

		/// <summary>
		/// Internal helper used for adding a node. Sets the parent of the node and verifies that
		/// the keys of the node and its descendants are not already used.
		/// </summary>
		/// <param name="node"></param>
		/// <param name="notify"></param>
		/// <param name="internallyCreatedNode"></param>
		/// <returns></returns>
		internal int AddNodeHelper(UltraTreeNode node, bool notify, bool internallyCreatedNode) 
		{
			// The parent is set before validation and sorting, because levels and sort resolution
			// depend on where the node sits.
			node.SetParent( this.parentNode );

			if ( ! internallyCreatedNode )
			{
				// A keyed node must be unique in the tree. An unkeyed node that is already in this
				// collection is not added a second time; its current index is returned.
				if ( null != node.Key && 0 < node.Key.Length )
					this.ValidateKeyDoesNotExist( node.Key );
				else if ( this.Contains( node ) )
					return this.IndexOf( node );

				if ( node.HasNodes )
					this.ValidateChildKeysDontExist( node.Nodes );
			}

			// Insert the node in a sorted order if the collection is sorted.
			//
			if ( InsertSorted( node ) )
				return node.Index;

			return AddNodeToCollection( node, notify );
		}

		/// <summary>
		/// Wrapper around the InternalAdd( node ) method that hooks up subobject prop change listner.
		/// </summary>
		/// <param name="node"></param>
		/// <param name="notify"></param>
		/// <returns></returns>
		private int AddNodeToCollection( UltraTreeNode node, bool notify )
		{
			// Every node in the collection forwards its property changes through this handler.
			// Remove, ClearHelper and the removal of a node's handler must unhook it again.
			node.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			int ret = this.InternalAdd( node );

			if ( notify )
			{
				this.NotifyPropChange( PropertyIds.Nodes );
			}

			return ret;
		}

		/// <summary>
		/// Verifies that all the specified nodes don't have keys that belong to any other nodes in
		/// the collection.
		/// </summary>
		/// <param name="nodes"></param>
		/// <param name="tree"></param>
		internal static void ValidateChildKeysDontExist( TreeNodesCollection nodes, UltraTree tree )
		{
			if ( null != nodes )
			{
				UltraTreeNode node;

				NodeEnumerator e = nodes.GetEnumerator();
				
				while ( e.MoveNext() )
				{
					node = e.Current;
					// The static version checks the tree directly and walks the whole subtree even
					// when a node has no children.
					tree.ValidateKeyDoesNotExist( node.Key );
					ValidateChildKeysDontExist( node.Nodes, tree );
				}
			}
		}

		/// <summary>
		/// Verifies that all the specified nodes don't have keys that belong to any other nodes in
		/// the collection.
		/// </summary>
		/// <param name="nodes"></param>
		internal void ValidateChildKeysDontExist( TreeNodesCollection nodes )
		{
			if ( null != nodes )
			{
				UltraTreeNode node;

				NodeEnumerator e = nodes.GetEnumerator();
				
				while ( e.MoveNext() )
				{
					node = e.Current;

					ValidateKeyDoesNotExist( node.Key );

					if ( node.HasNodes )
						this.ValidateChildKeysDontExist( node.Nodes );
				}
			}
		}
		#endregion // Add

		#region Insert
		/// <summary>
		/// Inserts an empty node in the specified position.
		/// </summary>
		/// <param name="index">The zero-bases index of the node to be inserted</param>
		/// <returns></returns>
		public UltraTreeNode Insert( int index )
		{
			// An empty key and empty text create an unkeyed node with no text.
			return this.Insert( index, "", "" );			
		}
		
		/// <summary>
		/// Inserts a new node.
		/// </summary>
		/// <param name="index">The zero-based position to insert the node</param>
		/// <param name="key">The key for the node</param>
		/// <returns></returns>
		public UltraTreeNode Insert( int index, string key )
		{
			return this.Insert( index, key, key );
		}
		
		/// <summary>
		/// Inserts a new node.
		/// </summary>
		/// <param name="index">The zero-based position to insert the node</param>
		/// <param name="key">The key for the node</param>
		/// <param name="text">The text to display on the node</param>
		/// <returns></returns>
		public UltraTreeNode Insert( int index, string key, string text ) 
		{
			this.VerifyCanAdd();

			UltraTreeNode node;

			// Null or empty keys are not checked, because such nodes are built with the key-less
			// constructor.
			if ( null != key && key.Length > 0 )
			{
				this.ValidateKeyDoesNotExist( key );

				node = new UltraTreeNode( this.owningControl, this.parentNode, key, null );
			}
			else
			{
				node = new UltraTreeNode( this.owningControl, this.parentNode );
			}

			// Text is only set when it is not empty, so Insert(index, key) shows the key as the
			// text.
			if ( null != text && 0 < text.Length )
				node.Text = text;

			this.InsertNodeHelper( index, 
				node,
				true );

			return node;
		}

		/// <summary>
		/// Wrapper around the InternalInsert method that hooks up subobject prop change and
		/// also notifies the parent out prop change listners if notify is true.
		/// </summary>
		/// <param name="index"></param>
		/// <param name="node"></param>
		/// <param name="notify"></param>
		private void InsertNodeHelper( int index, UltraTreeNode node, bool notify )
		{
			// The handler is hooked for every inserted node, so ClearHelper and Remove can always
			// unhook it.
			node.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			this.InternalInsert( index, node );

			if ( notify )
			{
				this.NotifyPropChange( PropertyIds.Nodes );
			}
		}
		#endregion // Insert

		#region Clear
		/// <summary>
		/// Clears the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		public void Clear() 
		{
			this.ClearHelper( true );
		}

		/// <summary>
		/// Clears the collection.
		/// </summary>
		/// <param name="validateBound"></param>
		private void ClearHelper( bool validateBound )
		{
			// Clearing an empty collection returns early, without the bound check and without any
			// notification.
			if ( 0 == this.List.Count )
				return;

			if ( validateBound )
				this.VerifyCanClear( );

			// Reset the next node index.
			//
			if ( null != this.Control )
				this.Control.ResetNextNodeIndex();

			// Clear the tree node keys from the tree for nodes in this collection
			// if this collection is the root node collection.
			//
			if ( null != this.Control && this.Control.Nodes == this )
				this.Control.TreeNodeKeys.Clear( );

			int i;

			// First loop through and perform clean up. Do this in a separate loop
			// so when we make callback (eg. on the remove notifications) to the application,
			// the collection is not in half way state.
			//
			if ( null != this.Control )
			{
				for ( i = 0; i < this.Count; i++ )
				{
					this[i].SubObjectPropChanged -= this.SubObjectPropChangeHandler;	

					// Remove the node key from the control if this collection is not
					// the control's root node collection.
					//
					if ( this.Control.Nodes != this )
						this.Control.RemoveNodeKey( this[i], true );
				}
			}

			// Remove the nodes of this collection from the selection.
			//
			if ( null != this.Control && this.Control.SelectedNodes.Count > 0 )
			{
				if ( this.Control.Nodes == this )
				{
					this.Control.SelectedNodes.Clear( );
				}
				else
				{
					// The selection is copied into an array first, because SelectNewSelection
					// replaces the selection that the loop would otherwise be reading.
					int selectedCount = this.Control.SelectedNodes.Count;
					UltraTreeNode[] selectedNodes = new UltraTreeNode[selectedCount];
					this.Control.SelectedNodes.CopyTo( selectedNodes, 0 );

					SelectedNodesCollection newSelection = new SelectedNodesCollection( true );
					bool selectionChanged = false;

					for ( int j = 0; j < selectedCount; j++ )
					{
						UltraTreeNode selectedNode = selectedNodes[j];

						if ( this.Contains( selectedNode ) )
							selectionChanged = true;
						else
							newSelection.InternalAdd( selectedNode );
					}

					// A new selection is only applied when at least one selected node belonged to
					// this collection.
					if ( selectionChanged )
						this.Control.SelectNewSelection( newSelection );
				}
			}

			// Reset the nodes' parent and control after unhooking the listeners.
			//
			UltraTreeNode node;
			NodeEnumerator nodeEnumerator = this.GetEnumerator( );
			while ( nodeEnumerator.MoveNext( ) )
			{
				node = nodeEnumerator.Current;
				// Parent and control are reset before InternalClear, while the enumerator still
				// sees the nodes.
				node.ResetParent( );
				node.ResetControl( );
			}

			this.InternalClear();

			// Reset the top node if this collection is the root node collection.
			//
			if ( null != this.Control && this.Control.Nodes == this )
				this.Control.TopNode = null;

			// Dirty the cached visible node list.
			//
			if ( null != this.Control )
				this.Control.VisibleNodesManager.IsDirty = true;

			if ( null != this.Control && null == this.ParentNode )
				this.Control.UIElement.DirtyChildElements( );

            // reset the last node checked
            this.checkedOptionButtonIndex = -1;

            // notify the parent of our state change
            this.NotifyPropChange( PropertyIds.Nodes );
		}

		#endregion // Clear

		#region Remove

		/// <summary>
		/// Removes a node from the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="value"></param>
		public void Remove( UltraTreeNode value ) 
		{
			this.Remove( value, true );
		}

		/// <summary>
		/// Removes the specified node from the collection. The verifyBound specifies whether to
		/// check for bound collection. In some situations, bindings info is not available at the
		/// time this method is called, in which case it is passed in as false so the vefication
		/// does not take place.
		/// </summary>
		/// <param name="value"></param>
		/// <param name="verifyBound"></param>
		internal void Remove( UltraTreeNode value, bool verifyBound ) 
		{
			if ( verifyBound )
				this.VerifyCanRemove( );

			// The handler is unhooked first, so the removal's own property changes are not
			// forwarded back into this collection.
			value.SubObjectPropChanged -= this.SubObjectPropChangeHandler;

			UltraTreeNode node = value;
			UltraTreeNode newActiveNode = null;
			if ( null != this.parentNode )
			{
				// The parent's count of bound-root descendants is reduced by everything under the
				// node being removed.
				this.parentNode.DecrementBoundRootDescendantCount( node.BoundRootDescendantCount );
			}
			UltraTree tree = node.Control;
			// A new active node is chosen while the node is still in the list, so the neighbours
			// it is picked from are still in place.
			if ( null != tree && node == tree.ActiveNode )
			{
				newActiveNode = tree.GetNewActiveNodeAfterDeletion( node );
				if ( null != newActiveNode )
					tree.ActiveNode = newActiveNode;
			}

			this.InternalRemove( value );

			this.NotifyPropChange( PropertyIds.Nodes, null );
		}

		#endregion // Remove

		#region GetEnumerator
		/// <summary>
		/// Strongly type enumerator
		/// </summary>
		/// <returns></returns>
		public NodeEnumerator GetEnumerator()
		{
			return new NodeEnumerator( this );
		}
		#endregion // GetEnumerator

		#region IsReadOnly
		/// <summary>
		/// Indicates whether the collection is read-only.
		/// </summary>
		[ LocalizedCategory("LC_Data") ]
		[ LocalizedDescription("LD_TreeNodesCollection_P_IsReadOnly") ]
		public override bool IsReadOnly 
		{
			get { return false;}
		}
		#endregion // IsReadOnly

		#region OnSubObjectPropChanged
		/// <summary>
		/// Called when a subobject in the collection has changed.
		/// </summary>
		/// <param name="propChangeInfo"></param>
		protected override void OnSubObjectPropChanged( PropChangeInfo propChangeInfo ) 
		{
			// If one of the descendants has its AllowCellEdit or AllowEdit property changed
			// then the active cell may no longer be editable, so verify it.
			//
			bool cellEditStateChanged = null != propChangeInfo.FindPropId( PropertyIds.AllowCellEdit );
			bool allowEditStateChanged = null != propChangeInfo.FindPropId( PropertyIds.AllowEdit );
			// Changing edit permissions can leave the active cell no longer editable, so the tree
			// checks it again.
			if ( cellEditStateChanged || allowEditStateChanged )
			{
				UltraTree tree = this.Control;
				if ( null != tree )
					tree.VerifyActiveCell( );
			}

			// If any of the control's or node's layout settings have been changed,
			// we need to dirty recalc on all of the nodes in this collection.
			//
			if ( propChangeInfo.PropId is PropertyIds && 
				 ( PropertyIds.ActiveNodeAppearance == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.NodeAppearance == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.SelectedNodeAppearance == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.ExpandedNodeAppearance == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.HotTrackingNodeAppearance == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.Editor == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.ShowEditorButtons == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.UseEditor == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.MaxLabelHeight == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.MaxLabelWidth == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.Multiline == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.BorderStyleNode == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.ShowExpansionIndicator == (PropertyIds)propChangeInfo.PropId ) )
			{
				UltraTreeNode node;

				NodeEnumerator nodesEnumerator = this.GetEnumerator( );
				while ( nodesEnumerator.MoveNext( ) )
				{
					node = nodesEnumerator.Current;
					// Appearance, editor and size settings change node sizes, so every node in
					// this collection recalculates its size.
					node.RecalcSize = true;
				}
					
				if ( null != this.Control )
					this.Control.UIElement.DirtyChildElements( );
			}

			// If the sort/sortcomparer has changed then apply the sort.
			// 
			if ( propChangeInfo.PropId is PropertyIds && 
				 ( PropertyIds.Sort == (PropertyIds)propChangeInfo.PropId ||
				 PropertyIds.SortComparer == (PropertyIds)propChangeInfo.PropId ) )
			{
				this.ApplySort( );

				// Scroll back to the top and bring the active node into view.
				//
				if ( null != this.Control )
				{
					// After a sort change the view starts again at the first root node.
					if ( this.Control.Nodes.Count > 0 )
						this.Control.TopNode = this.Control.Nodes[0];

					if ( ! this.Control.AllVisibleNodesAreInView && null != this.Control.ActiveNode )
					{
						this.Control.ScrollbarControl.VerticalScroll.Value = 0;
						this.Control.ScrollNodeIntoView( this.Control.ActiveNode, false );
					}
				}
			}

			this.NotifyPropChange( PropertyIds.Nodes, propChangeInfo );
		}
		#endregion // OnSubObjectPropChanged

		#region CloneFrom

		/// <summary>
		/// Clones the specified collection into this one.
		/// </summary>
		/// <param name="treeNodesClone"></param>
		internal void CloneFrom( TreeNodesCollection treeNodesClone )
		{
			// Clear throws on a bound collection, so cloning into a bound collection fails here.
			if ( 0 < this.Count )
				this.Clear( );
	
			this.Tag = treeNodesClone.Tag;
	
			if ( 0 == treeNodesClone.Count )
				return;
	
			for ( int i = 0; i < treeNodesClone.Count; i++ )
			{
				// InternalAdd creates each node with this collection's control and parent, and
				// skips the bound check and the key check. The node's settings are copied
				// afterwards.
				UltraTreeNode node = this.InternalAdd( );
				
				node.InitializeFrom( treeNodesClone[i] ); 
			}

			if ( treeNodesClone.HasOverride )
				this.Override.CloneFrom( treeNodesClone.Override );

			this.checkedOptionButtonIndex = treeNodesClone.checkedOptionButtonIndex;
		}
		
		#endregion //CloneFrom

		#region InternalSetOwningControl
		internal void InternalSetOwningControl( UltraTree owningControl, UltraTreeNode treeNode )
		{
			// The old control is kept so the binding can be reset below if the owner changes.
			UltraTree oldOwningControl = this.owningControl;

			if ( null != overrideObj )
			{			
				this.Override.InitControl( owningControl );
			}

			this.owningControl = owningControl;
			this.parentNode = treeNode;

			// ListCount and GetNodeWithoutVerification avoid VerifyBoundNodes, so moving nodes to
			// another owner does not trigger a repopulation.
			for ( int i = 0; i < this.ListCount; i++ )
			{
				this.GetNodeWithoutVerification( i ).InternalSetOwningControl( owningControl, treeNode );
			}

			// If the owning control has changed, the collection might still hold onto the
			// old tree or its data source, so reset those things.
			//
			if ( oldOwningControl != this.owningControl )
			{
				// Unhook from the data source when resetting it.
				//
				if ( null != this.dataSource && this.dataSource is IComponent )
					( (IComponent)this.dataSource ).Disposed -= new EventHandler( this.DataSource_Dispose );

				// After the owner changes, the binding manager and data list are reset and the
				// bound nodes are marked dirty, so they are rebuilt against the new control.
				this.ResetBindingManager( false );
				this.ResetDataList( false );
				this.boundNodesDirty = true;
			}
		}
		#endregion	// InternalSetOwningControl

		#region InternalAdd
		/// <summary>
		/// Adds an item to the collection. The item must be of type <b>UltraTreeNode</b>. 
		/// <b>NOTE:</b> This differs from the IList implementation (Add) in that it will not 
		/// check if the source node belongs to another tree.  This allows the designer to
		/// function even after copying/cutting the node and onto another tree.
		/// </summary>
		/// <param name="node">The node to add to the collection.</param>
		internal int InternalAdd( UltraTreeNode node )
		{
			// Check to make sure that the specified node does not belong to
			// a different control.
			//
			if ( null != node.Control && node.Control != this.Control )
				throw new Exception( SR.GetString("LER_Exception_CantAddNodeThatBelongsToDifferentControl" ) );

			// Add the new node key and verify that key is unique.
			//
			if ( null != this.Control )
				this.Control.AddNodeKey( node, true );

			// The level is set before the node is added to the list, so its descendants have
			// correct levels by the time they are used.
			this.SetLevelAndVerifyDescendantLevels( node );
			int ret = this.List.Add( node );

			node.OnReAddedToCollection(this);

			// The node keeps its own index, which Remove and the checked option button logic rely
			// on.
			node.InitializeIndex( ret );

			// Dirty the cached visible node list and the child elements.
			//
			if ( null != this.Control )
			{
				this.Control.VisibleNodesManager.IsDirty = true;
				if ( null != this.Control.UIElement )
					this.Control.UIElement.DirtyChildElements( true );
			}

			return ret;
		}
			
		#endregion // InternalAdd

		#region InternalInsert
		/// <summary>
		/// Inserts an item into the collection. The item must be of type <b>UltraTreeNode</b>. 
		/// <b>NOTE:</b> This differs from the IList implementation (Insert) in that it will not 
		/// check if the source node belongs to another tree.  This allows the designer to
		/// function even after copying/cutting the node and onto another tree.
		/// </summary>
		/// <param name="index">The zero-based position to insert the node</param>
		/// <param name="node">The item to insert into the collection.</param>
		internal void InternalInsert( int index, UltraTreeNode node )
		{
			// Check to make sure that the specified node does not belong to
			// a different control.
			//
			if ( null != node.Control && node.Control != this.Control )
				throw new Exception( SR.GetString("LER_Exception_CantAddNodeThatBelongsToDifferentControl" ) );

			// Add the new node key. Uniqueness of the key is only verified when the
			// collection is not bound.
			//
			if ( null != this.Control )
				this.Control.AddNodeKey(node, !this.IsBound);
			
			// Unlike InternalAdd, insertion also sets the parent and the owning control for the
			// whole subtree.
			node.SetParent( this.parentNode );
			node.InternalSetOwningControl( this.Control, this.parentNode );
			this.SetLevelAndVerifyDescendantLevels( node );

			base.InternalInsert( index, node );
			// Only the inserted node's index is set here. The nodes after it are not renumbered in
			// this method.
			node.InitializeIndex( index );

			// Dirty the cached visible node list and the child elements.
			//
			if ( null != this.Control )
			{
				this.Control.VisibleNodesManager.IsDirty = true;
				if ( null != this.Control.UIElement )
					this.Control.UIElement.DirtyChildElements( true );
			}
		}
			
		#endregion	// InternalInsert

		#region InternalRemove
		internal void InternalRemove( UltraTreeNode node )
		{
			// The index is read before removal and used later to clear the checked option button
			// if this node held it.
			int oldIndex = node.Index;

			// Only a node whose parent collection is this one can be removed; any other node
			// throws.
			if ( node.ParentNodesCollection != this )
			{
				throw new Exception( SR.GetString("LE_Exception_TreeNodesCollection_CannotRemoveNodeFromOtherCollection"));
			}

			// Remove the node key first.
			//
			if ( null != this.Control )
				this.Control.RemoveNodeKey( node, true );

			base.InternalRemove( node );

			// We need to check if the node is the top node. If it is, then we
			// need to get the next visible node and use that as the new top node
			if ( null != this.Control && node == this.Control.TopNode )
			{
				UltraTreeNode nextVisibleNode = node.GetNextVisibleNode(true);
				
				if ( nextVisibleNode != null )
				{
					this.Control.TopNode = nextVisibleNode;

					// If the new top node is the first root node, scroll the vertical
					// scrollbar back to the top.
					//
					if ( null == node.Parent 
						&& this.Control.Nodes.Count > 0 && nextVisibleNode == Control.Nodes[0]
						&& this.Control.IsVerticalScrollShown )
						this.Control.ScrollbarControl.VerticalScroll.Value = 0;
				}
			}

			// Clear the active node and selected nodes if the nodes collection is empty.
			//
			if ( null != this.Control && 0 == this.Control.Nodes.Count )
			{
				// When the root collection is empty, no node can stay active or selected.
				this.Control.ActiveNode = null;
				if ( 0 < this.Control.SelectedNodes.Count )
					this.Control.SelectedNodes.Clear( );
			}

            // If the removed node was the checked option button, reset the index.
            if  ( this.checkedOptionButtonIndex == oldIndex )
                this.checkedOptionButtonIndex = -1;
            			
			// Dirty the cached visible node list and the child elements.
			//
			if ( null != this.Control )
			{
				this.Control.VisibleNodesManager.IsDirty = true;
				if ( null != this.Control.UIElement )
					this.Control.UIElement.DirtyChildElements( true );
			}

			// Reset the binding related state of the removed node's child collection.
			// Do this after the above code since that code might utilize nodes properties
			// like Index off the removed node.
			//
			if ( node.HasNodesCollectionBeenCreated )
			{
				node.Nodes.SetBoundNodesDirty( false, true );

				node.Nodes.ResetBindingManager( true );
				node.Nodes.ResetDataList( true );
			}
			
			// Control and parent are reset last, because the code above still reads the node's
			// control, parent and index.
			node.ResetControl( );

			node.ResetParent();
		}
		#endregion	// InternalRemove

		/// <summary>
		/// Returns the first visible node at or after the one specified by the nodeNumber index.
		/// </summary>
		/// <param name="nodeNumber"></param>
		/// <returns></returns>
		internal UltraTreeNode GetNextVisibleNode( int nodeNumber )
		{
			// The search continues into the parent's following siblings and then further up. For
			// example, if no node from index 2 onward is visible, the search moves on to the node
			// after the parent.
			for ( int i = nodeNumber; i < this.Count; i++ )
				if ( this[ i ].VisibleResolved )
					return this[ i ];

			if ( null != this.parentNode )
			{
				if ( null == this.parentNode.Parent )
					return Control.Nodes.GetNextVisibleNode( this.parentNode.Index + 1 );
				else
					return this.parentNode.Parent.Nodes.GetNextVisibleNode( this.parentNode.Index + 1 );
			}

			return null;
		}

		/// <summary>
		/// Returns the last visible node.
		/// </summary>
		internal UltraTreeNode LastVisibleNode
		{
			get 
			{
				for ( int i = this.Count - 1; i >= 0; i-- )
					if ( this[ i ].VisibleResolved )
						return this[ i ];

				return null;
			}
		}

		#region ParentNode
		/// <summary>
		/// Returns the parent node for this collection.
		/// </summary>
        public UltraTreeNode ParentNode
		{
			get { return this.parentNode; }
		}
		#endregion // ParentNode

		#region CheckedOptionButtonIndex
		/// <summary>
		/// Used internally to determine the selected radio button of this
		/// collection.
		/// </summary>
		internal int CheckedOptionButtonIndex 
		{
			get { return this.checkedOptionButtonIndex; }

			set 
			{
				// The old option button is unchecked before the new one is checked, so at most one
				// is checked. A value of -1 only unchecks. Any other value must be a valid index.
				if ( value != this.checkedOptionButtonIndex )
				{
					if ( this.checkedOptionButtonIndex != -1 )
						this[ this.checkedOptionButtonIndex ].InternalSetCheckedState( System.Windows.Forms.CheckState.Unchecked );

					this.checkedOptionButtonIndex = value;
					
					if ( this.checkedOptionButtonIndex > -1 )
						this[ this.checkedOptionButtonIndex ].InternalSetCheckedState( System.Windows.Forms.CheckState.Checked );
				}
			}
		}
		#endregion // CheckedOptionButtonIndex

		#region ExpandAll
		/// <summary>
		/// Expands all displayable nodes
		/// </summary>
		internal void ExpandAll( )
		{
			this.ExpandAll( ExpandAllType.OnlyNodesWithChildren );
		}

		/// <summary>
		/// Indicates whether the nodes with no children should be expanded in addition to expanding all displayable nodes
		/// </summary>
		/// <param name="expandType">Specifies whether or not to include nodes with no children.</param>
		internal void ExpandAll(ExpandAllType expandType)
		{
			for ( int i = 0; i < this.Count; i ++ )
				this[i].ExpandAll( expandType );
		}
		#endregion // ExpandAll

		#region Validate Key

		/// <summary>
		/// Verifies that the key being added to the collection is not a duplicate. 
		/// If it is a duplicate throws an exception.
		/// </summary>
		/// <param name="key">The key of the node being added.</param>
		internal void ValidateKeyDoesNotExist( string key )
		{
			// Null and empty keys are never checked. Without a control there is nothing to check
			// against.
			if ( null != key && key.Length > 0 )
				if ( null != this.Control )
					this.Control.ValidateKeyDoesNotExist( key );
		}
		#endregion // ValidateKeyDoesNotExist

		#region AddRange

		/// <summary>
		/// Adds many nodes to the collection.
		/// NOTE: This method is not available for this collection, if this collection is bound.
		/// </summary>
		/// <param name="nodes"></param>
		public void AddRange( UltraTreeNode[] nodes)
		{
			// Verify that the array is not null.
			//
			if ( null == nodes )
				throw new System.ArgumentException( SR.GetString("LE_ArgumentException_18") );

			// Nodes before a null entry stay added when the exception is thrown.
			for ( int i = 0; i < nodes.Length; i++ )
			{
				// Verify that there are no nulls in the array.
				//
				if ( null == nodes[i] )
					throw new System.ArgumentException( SR.GetString("LER_Exception_1", i.ToString() ) );

				this.Add( nodes[i] );
			}
		}
		#endregion // AddRange

		#region PasteNodes
		// Handles clipboard pasting of nodes.
		//
		internal void PasteNodes( int index, object[] nodes )
		{
			// Verify that the array is not null.
			//
			if ( null == nodes )
				throw new System.ArgumentException( SR.GetString("LE_ArgumentException_18") );

			// Verify that all of the objects are of type UltraTreeNode.
			//
			for ( int i = 0; i < nodes.Length; i++ )
			{
				// Every entry is type-checked before any is inserted, so a bad entry leaves the
				// collection unchanged.
				if ( ! ( nodes[i] is UltraTreeNode ) )
					throw new System.ArgumentException( SR.GetString("LER_Exception_1", i.ToString() ) );
			}

			for ( int i = 0; i < nodes.Length; i++ )
			{
				UltraTreeNode node = nodes[i] as UltraTreeNode;

				// The nodes go in consecutively from index onward, without individual
				// notifications. One notification follows after the loop.
				this.InsertNodeHelper( index + i, node, false );
				node.InternalSetOwningControl( owningControl, parentNode );
			}

            this.NotifyPropChange( PropertyIds.Nodes );
		}
		#endregion // PasteNodes

		#region ResetForceSuppresionOfExpansionIndicator

		/// <summary>
		/// Resets the force suppression of expansion indicator for the nodes in this collection.
		/// </summary>
		internal void ResetForceSuppresionOfExpansionIndicator( )
		{
			for ( int i = 0; i < this.Count; i++ )
				this[i].ResetForceSuppresionOfExpansionIndicator( );
		}

		/// <summary>
		/// Resets the force suppression of expansion indicator for the nodes in this collection
		/// using the specified level.
		/// </summary>
		internal void ResetForceSuppresionOfExpansionIndicator( int level )
		{
			for ( int i = 0; i < this.Count; i++ )
				this[i].ResetForceSuppresionOfExpansionIndicator( level );
		}

		#endregion // ResetForceSuppresionOfExpansionIndicator

		#region Override

		/// <summary>
		/// Node override.
		/// </summary>
        [LocalizedDescription("LD_TreeNodesCollection_P_Override")]
        [LocalizedCategory("LC_Data")]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Visible)]
        public Override Override
		{
			get
			{
				// Reading Override always creates one. Code that only needs to test for an
				// override uses HasOverride or overrideObj.
				if ( null == this.overrideObj )
				{
					this.overrideObj = new Override(this.Control);
					overrideObj.SubObjectPropChanged += this.SubObjectPropChangeHandler;
				}

				return this.overrideObj;
			}

			set
			{
				// The handler moves from the old override to the new one, so only the current
				// override forwards its changes.
				if ( value != this.overrideObj )
				{
					if ( null != this.overrideObj )
						this.overrideObj.SubObjectPropChanged -= this.SubObjectPropChangeHandler;

					this.overrideObj = value;

					if ( null != this.overrideObj )
					{
						this.overrideObj.SubObjectPropChanged += this.SubObjectPropChangeHandler;
						this.overrideObj.InitControl( this.Control );
					}

					this.NotifyPropChange( PropertyIds.Override );
				}
			}
		}
		#endregion //Override

		#region HasOverride

		/// <summary>
		/// Returns HasOverride.
		/// </summary>
		[ DesignerSerializationVisibility ( System.ComponentModel.DesignerSerializationVisibility.Hidden ) ]
		[ Browsable( false ) ]
        [LocalizedDescription("LD_TreeNodesCollection_P_HasOverride")]
        [LocalizedCategory("LC_Data")]
        public bool HasOverride
		{
			get { return null != this.overrideObj; }
		}
		#endregion // HasOverride

        #region ShouldSerializeOverride

        /// <summary>
        /// Returns whether the override should be serialized.
        /// </summary>
        /// <returns></returns>
        protected bool ShouldSerializeOverride( )
        {
            // An override is only serialized if it exists and has something to write.
            return this.HasOverride && this.overrideObj.ShouldSerialize( );
        }

        #endregion //ShouldSerializeOverride

		#region ResetOverride

		/// <summary>
		/// Resets the Override
		/// </summary>
		[ EditorBrowsable(EditorBrowsableState.Advanced) ]
		public void ResetOverride() 
		{
			if  ( this.HasOverride )
                this.overrideObj.Reset();
		}
		#endregion // ResetOverride

		#region ResetControl

		/// <summary>
		/// Resets the control of this collection.
		/// </summary>
		internal void ResetControl( )
		{
			this.owningControl = null;
		}

		#endregion ResetControl

		#region SortType

		/// <summary>
		/// Returns the sort type to use for sorting this collection.
		/// </summary>
		[LocalizedDescription("LD_TreeNodesCollection_P_SortResolved")]
		[LocalizedCategory("LC_Data")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public SortType SortResolved
		{
			get
			{
				// Resolution order: this collection's override, then a node-level override for the
				// first node's level, then the control. With no control the sort is None.
				if ( this.HasOverride && this.overrideObj.ShouldSerializeSort( ) )
					return this.overrideObj.Sort;

				// The level is taken from the first node, so an empty collection skips the level
				// override.
				if ( null != this.Control && this.Count > 0 && 
					this.Control.HasNodeLevelOverride( this[0].Level ) && this.Control.NodeLevelOverrides[this[0].Level].ShouldSerializeSort( ) )
					return this.Control.NodeLevelOverrides[this[0].Level].Sort;

				if ( null != this.Control )
					return this.Control.SortResolved;

				// else return none
				return Infragistics.Win.UltraWinTree.SortType.None;
			}
		}

		#endregion // SortResolved

		#region SortComparerResolved

		/// <summary>
		/// Returns the IComparer interface to use for sorting.
		/// </summary>
		[LocalizedDescription("LD_TreeNodesCollection_P_SortComparerResolved")]
		[LocalizedCategory("LC_Data")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public System.Collections.IComparer SortComparerResolved
		{
			get
			{
				if ( this.HasOverride && this.overrideObj.ShouldSerializeSortComparer( ) )
					return this.overrideObj.SortComparer;

				if ( null != this.Control && this.Count > 0 && 
					this.Control.HasNodeLevelOverride( this[0].Level ) && this.Control.NodeLevelOverrides[this[0].Level].ShouldSerializeSortComparer( ) )
					return this.Control.NodeLevelOverrides[this[0].Level].SortComparer;

				if ( null != this.Control )
					return this.Control.SortComparerResolved;

				// else return null
				return null;
			}
		}

		#endregion // SortComparerResolved

		#region Compare

		/// <summary>
		/// Returns positive if the first node is greator then second one, 0 if they are equal, and -1 if
		/// it is less.
		/// </summary>
		/// <param name="x"></param>
		/// <param name="y"></param>
		/// <returns></returns>
		int IComparer.Compare( object x, object y )
		{
			// When a column set with columns applies, the column sort replaces the node comparer
			// and the collection-wide Descending setting.
			UltraTreeColumnSet columnSet = this.GetColumnSetResolved( true );

			if ( null != columnSet && columnSet.HasColumns )
			{
				UltraTreeNode xNode = x as UltraTreeNode;
				UltraTreeNode yNode = y as UltraTreeNode;

				// The same node is always equal to itself.
				//
				if ( xNode == yNode )
					return 0;

				SortedColumnsCollection sortedCols = columnSet.SortedColumns;

				int ret = 0;

				for ( int i = 0; i < sortedCols.Count; i++ )
				{
					// Get the display column and the data column for each node.
					//
					UltraTreeNodeColumn col = sortedCols[i];
					UltraTreeNodeColumn xNodeDataCol = xNode.GetDataColumnFromDisplayColumn( col );
					UltraTreeNodeColumn yNodeDataCol = yNode.GetDataColumnFromDisplayColumn( col );

					// A column's SortComparer receives the two cells instead of the raw values.
					if ( null != col.SortComparer )
					{
						// Let the column's sort comparer compare the cells.
						//
						UltraTreeNodeCell xCell = xNode.Cells[xNodeDataCol];
						UltraTreeNodeCell yCell = yNode.Cells[yNodeDataCol];

						ret = col.SortComparer.Compare( xCell, yCell );
					}
					else
					{
						object val1 = xNode.GetCellValue( xNodeDataCol );
						object val2 = yNode.GetCellValue( yNodeDataCol );

						// If the values are of different types, compare their texts
						// so we don't try to compare say strings to decimals.
						//
						if ( ( null != val1 && null != val2 ) && ( val1.GetType() != val2.GetType() ) )
						{
							UltraTreeNodeCell cell1 = xNode.HasCells && xNode.Cells.HasCell( xNodeDataCol ) ? xNode.Cells[xNodeDataCol] : null; 

							UltraTreeNodeCell cell2 = yNode.HasCells && yNode.Cells.HasCell( yNodeDataCol ) ? yNode.Cells[yNodeDataCol] : null; 

							// Editors are only returned from the settings resolved property.
							//
							EmbeddableEditorBase x1Editor = xNodeDataCol.SettingsResolved.GetEditor( cell1 );
							EmbeddableEditorBase y1Editor = yNodeDataCol.SettingsResolved.GetEditor( cell2 );

							val1 = x1Editor.DataValueToText( val1, xNodeDataCol.EditorOwner, xNodeDataCol ); 
							val2 = y1Editor.DataValueToText( val2, yNodeDataCol.EditorOwner, yNodeDataCol ); 
						}

						if ( val1 is System.IComparable )
						{
							ret = ((System.IComparable)val1).CompareTo( val2 );
						}
						else
						{
							// If the objects don't implement IComparable, use the default comparison.
							//
							ret = DefaultCompare(val1, val2); 
						}
					}

					if ( 0 != ret )
					{	
						// if the sortorder is descending, reverse the result
						if ( col.SettingsResolved.SortType == Infragistics.Win.UltraWinTree.SortType.Descending )
							ret *= -1;
        				
						return ret;
					}
				}

				// Since the nodes are equal based on the sorted columns 
				// collection, then the next test is based on the node
				// indices
				//
				if (ret == 0)
					ret = xNode.Index < yNode.Index ? -1 : 1;

				return ret;
			}
			else
			{
				int ret = 0;

				System.Collections.IComparer comparer = this.SortComparerResolved;
				if ( null != comparer )
				{
					ret = comparer.Compare( x, y );
				}
				else
				{
					UltraTreeNode xNode = x as UltraTreeNode;
					UltraTreeNode yNode = y as UltraTreeNode;

					// Without any comparer, the node's own IComparable is used.
					ret = ( (IComparable)xNode ).CompareTo( yNode );
				}

				// If the sortype if descending then flip the result.
				//
				if ( SortType.Descending == this.SortResolved )
					return -ret;

				return ret;
			}
		}
		#endregion // Compare

		internal static int DefaultCompare(object x, object y)
		{
			// Null and DBNull sort lowest and are equal to each other. For example,
			// DefaultCompare(null, 5) is -1 and DefaultCompare(DBNull.Value, null) is 0.
			if (x == null || x == System.DBNull.Value)
			{
				if (y == null || y == System.DBNull.Value)
					return 0;
				else
					return -1;
			}
			else if (y == null || System.DBNull.Value == y)
				return 1;
			
			IComparable comparable = x as IComparable;
				
			// Any IComparable decides here. The branches below handle values that are not
			// IComparable.
			if (comparable != null)
				return comparable.CompareTo (y);

			int compareVal = 0;
			Type type = x.GetType();

			if (typeof(string) == type)
				compareVal = string.Compare ((string)x, (string)y, false, System.Globalization.CultureInfo.CurrentCulture);
			else if ( typeof(char) == type)
			{
				if ( (char)x < (char)y )
					compareVal = -1;
				else if ( (char)x > (char)y )
					compareVal = 1;
			}
			else if ( typeof(int) == type)
			{
				if ( (int)x < (int)y )
					compareVal = -1;
				else if ( (int)x > (int)y )
					compareVal = 1;
			}
			else if ( typeof(uint) == type)
			{
				if ( (uint)x < (uint)y )
					compareVal = -1;
				else if ( (uint)x > (uint)y )
					compareVal = 1;
			}
			else if ( typeof(long) == type)
			{
				if ( (long)x < (long)y )
					compareVal = -1;
				else if ( (long)x > (long)y )
					compareVal = 1;
			}
			else if ( typeof(ulong) == type)
			{
				if ( (ulong)x < (ulong)y )
					compareVal = -1;
				else if ( (ulong)x > (ulong)y )
					compareVal = 1;
			}
			else if ( typeof(short) == type)
			{
				if ( (short)x < (short)y )
					compareVal = -1;
				else if ( (short)x > (short)y )
					compareVal = 1;
			}
			else if ( typeof(ushort) == type)
			{
				if ( (ushort)x < (ushort)y )
					compareVal = -1;
				else if ( (ushort)x > (ushort)y )
					compareVal = 1;
			}
			else if ( typeof(double) == type)
			{
				if ( (double)x < (double)y )
					compareVal = -1;
				else if ( (double)x > (double)y )
					compareVal = 1;
			}
			else if ( typeof(float) == type)
			{
				if ( (float)x < (float)y )
					compareVal = -1;
				else if ( (float)x > (float)y )
					compareVal = 1;
			}
			else if ( typeof(decimal) == type)
			{
				if ( (decimal)x < (decimal)y )
					compareVal = -1;
				else if ( (decimal)x > (decimal)y )
					compareVal = 1;
			}
			else if ( typeof(DateTime) == type)
			{
				if ( (DateTime)x < (DateTime)y )
					compareVal = -1;
				else if ( (DateTime)x > (DateTime)y )
					compareVal = 1;
			}
			else if ( typeof(DayOfWeek) == type)
			{
				if ( (DayOfWeek)x < (DayOfWeek)y )
					compareVal = -1;
				else if ( (DayOfWeek)x > (DayOfWeek)y )
					compareVal = 1;
			}
			else if ( typeof(byte) == type)
			{
				if ( (byte)x < (byte)y )
					compareVal = -1;
				else if ( (byte)x > (byte)y )
					compareVal = 1;
			}
			else if ( typeof( sbyte ) == type)
			{
				if ( (sbyte)x < (sbyte)y )
					compareVal = -1;
				else if ( (sbyte)x > (sbyte)y )
					compareVal = 1;
			}
			else if ( typeof( Color ) == type )
			{
				// Colors don't implement IComparable, so compare them by their ARGB values
				// rather than falling back to comparing their names.
				//
				int c1 = ((Color)x).ToArgb();
				int c2 = ((Color)y).ToArgb();

				if ( c1 < c2 )
					compareVal = -1;
				else if ( c1 > c2 )
					compareVal = 1;
			}
			else
			{
				// The last fallback compares ToString text with the current culture,
				// case-sensitively.
				string xString = x.ToString();
				string yString = y.ToString();
				compareVal =  string.Compare (xString, yString, false, System.Globalization.CultureInfo.CurrentCulture );
			}

			return compareVal;
		}
		

		#region OnDeserialization

		/// <summary>
		/// Called when the deserialization has finished.
		/// </summary>
		/// <param name="sender"></param>
		void System.Runtime.Serialization.IDeserializationCallback.OnDeserialization(object sender)
		{
			UltraTreeNode node;

			NodeEnumerator nodesEnumerator = this.GetEnumerator( );
			while ( nodesEnumerator.MoveNext( ) )
			{
				node = nodesEnumerator.Current;

				// Event handlers are not serialized, so every node and the override must be hooked
				// again after deserialization.
				node.SubObjectPropChanged += this.SubObjectPropChangeHandler;
			}

			if ( null != this.overrideObj )
				this.overrideObj.SubObjectPropChanged += this.SubObjectPropChangeHandler;
		}

        #endregion //OnDeserialization

        #region SetLevelAndVerifyDescendantLevels

        /// <summary>
        /// Sets the level of the specified node and recursively updates the levels of its descendants.
        /// </summary>
        internal void SetLevelAndVerifyDescendantLevels( UltraTreeNode node )
		{
			// The level comes from the node's parent if it has one, otherwise from this
			// collection's parent node, otherwise it is 0 for the root.
			UltraTreeNode parent = node.Parent;
			if ( null != parent )
				node.SetLevel( parent.Level + 1 );
			else if ( null != this.ParentNode )
				node.SetLevel( this.ParentNode.Level + 1 );
			else
				node.SetLevel( 0 );

			// Go through the child nodes without verifying the bound nodes.
			//
			if ( node.HasNodesWithoutVerification )
			{
				// Children are read without verification, so setting levels does not trigger
				// repopulating bound collections.
				TreeNodesCollection childCol = node.GetNodesWithoutVerification( );

				for ( int i = 0; i < childCol.ListCount; i++ )
				{
					this.SetLevelAndVerifyDescendantLevels( childCol.GetNodeWithoutVerification( i ) );
				}
			}
		}

		#endregion	// SetLevelAndVerifyDescendantLevels

		#region AddRangeInternal
		internal void AddRangeInternal( ICollection nodes )
		{
			this.List.AddRange( nodes );
		}
		#endregion

		#region ShouldSerialize
		/// <summary>
		/// Called by ShouldSerializeProperties method in the UltraTree.
		/// </summary>
		/// <returns></returns>
		internal bool ShouldSerialize( ) 
		{
			// If this node collection is bound then return false. We don't have to serialize the nodes.
			//
			if ( this.IsBound )
				return false;

			// A bound collection never serializes its nodes, because they are rebuilt from the
			// data.
			return this.Count > 0 || this.ShouldSerializeOverride( ) || base.ShouldSerializeTag( );
		}
		#endregion // ShouldSerialize

		#region ColumnSetResolved
		/// <summary>
		/// Returns resolved column set for this collection.
		/// </summary>
		public UltraTreeColumnSet ColumnSetResolved
		{
			get
			{
				return this.GetColumnSetResolved(true);
			}
		}
        #endregion //ColumnSetResolved	
    
		#region GetColumnSetResolved

		// Resolves the column set, optionally without involving the root column set.
		//
		internal UltraTreeColumnSet GetColumnSetResolved(bool includeRootColumnSet)
		{
			UltraTree tree = this.Control;
			// The level of the items in this collection: one below the parent node, or 0 for the
			// root.
			int resolvedLevel = null != this.ParentNode 
				? this.ParentNode.Level + 1
				: 0;
			Override ovr1 = this.HasOverride ? this.Override : null;
			Override ovr2 = null != tree && tree.HasNodeLevelOverride( resolvedLevel ) ? tree.NodeLevelOverrides[resolvedLevel] : null;
			Override ovr3 = null != tree && tree.HasOverride ? tree.Override : null;

			// Resolution order: this collection's override, then the level override, then the
			// control override, then the column set matching the data member, and finally the root
			// column set. A column set only counts if it has columns.
			if ( null != ovr1 && ovr1.HasColumnSet &&
				ovr1.ColumnSet.HasColumns && ovr1.ColumnSet.Columns.Count > 0)
				return ovr1.ColumnSet;

			if ( null != ovr2 && ovr2.HasColumnSet &&
				ovr2.ColumnSet.HasColumns && ovr2.ColumnSet.Columns.Count > 0)
				return ovr2.ColumnSet;

			if ( null != ovr3 && ovr3.HasColumnSet &&
				ovr3.ColumnSet.HasColumns && ovr3.ColumnSet.Columns.Count > 0)
				return ovr3.ColumnSet;

			if ( null != tree && this.IsBound)
			{
				ColumnSetsCollection columnSets = tree.ColumnSettings.ColumnSets;

				bool isKeyEmpty = this.DataMember == null || this.DataMember.Length == 0;

				// first see if our last index is still valid.
				if ( this.lastColumnSetIndex >= 0   && 
					this.lastColumnSetIndex < columnSets.Count)
				{
					UltraTreeColumnSet set = columnSets[this.lastColumnSetIndex];

					bool isEmpty = set.Key == null || set.Key.Length == 0;

					// if we don't have a datamember (a property of the datasource) then
					// check if this is the default set (no key)
					if (isKeyEmpty)
					{
						if (isEmpty)
							return set;
					}

					// if we are bound via a member then check if this set's key matches
					// the member
					if (!isKeyEmpty && !isEmpty &&
						set.Key.Length == this.DataMember.Length)
					{
						if (this.InternStrings)
						{
							// Interned lowercase keys are compared by reference, which only
							// matches if both sides were interned the same way.
							if (object.ReferenceEquals(((Infragistics.Shared.IKeyedSubObjectEx)set).KeyLowercaseInterned, string.Intern(this.DataMember.ToLower(System.Globalization.CultureInfo.CurrentCulture))))
								return set;
						}
						else if (String.Compare(set.Key, this.DataMember, true, System.Globalization.CultureInfo.CurrentCulture) == 0)
							return set;
					}
				}

				// if we don't have a datamember then find the set with no key
				if (isKeyEmpty)
				{
					int count = columnSets.Count;

					// see if the set exists
					for (int i = 0; i < count; i++)
					{
						UltraTreeColumnSet set = columnSets[i];

						if (set.Key == null || set.Key.Length == 0)
						{
							// cache the index internally
							this.lastColumnSetIndex = i;
							return set;
						}
					}

					// otherwise make sure we reset our index marker
					this.lastColumnSetIndex = -1;
				}
				else
				{
					// first try to see if the key matches
					// use IndexOf since it can search in a lightweight manner
					this.lastColumnSetIndex = columnSets.IndexOf(this.DataMember);
					if (this.lastColumnSetIndex >= 0)
						return columnSets[this.lastColumnSetIndex];
				}
			}

            if (includeRootColumnSet && tree != null)
				return tree.ColumnSettings.RootColumnSet;

			return null;
		}
		#endregion //GetColumnSetResolved	
    
		#region InitDataBindingMembers
		internal void InitDataBindingMembers( object dataSource, string dataMember )
		{
			// Initialize data source and data member data members.
			// 
			this.dataSource = dataSource;
			this.dataMember	= dataMember;
		}
		#endregion
    
		#region ColumnSortVersion

		#region DirtyColumnSortVersion

		internal void DirtyColumnSortVersion( )
		{
			// The version wraps to 0 instead of overflowing. Only inequality is tested, so the
			// wrap still counts as a change.
			if ( this.columnSortVersion < int.MaxValue )
				this.columnSortVersion++;
			else
				this.columnSortVersion = 0;
		}

		#endregion // DirtyColumnSortVersion

		#region UnDirtyColumnSortVersion

		internal void UnDirtyColumnSortVersion( )
		{
			UltraTreeColumnSet columnSet = this.ColumnSetResolved;
			if ( null != columnSet )
				this.columnSortVersion = columnSet.SortedColumns.SortVersion;
		}

		#endregion // UnDirtyColumnSortVersion

		#region ColumnSortVersion

		internal int ColumnSortVersion
		{
			get
			{
				return this.columnSortVersion;
			}
		}

		#endregion // ColumnSortVersion

		#region VerifyColumnSortVersion

		private void VerifyColumnSortVersion( )
		{
			UltraTreeColumnSet columnSet = this.ColumnSetResolved;
			// When the sorted columns change version, the collection re-sorts on its next access
			// instead of when the column changes.
			if ( null != columnSet && this.columnSortVersion != columnSet.SortedColumns.SortVersion )
			{
				this.columnSortVersion = columnSet.SortedColumns.SortVersion;
				this.Sort( );
				if ( null != this.owningControl )
					this.owningControl.VisibleNodesManager.IsDirty = true;
			}
		}
		#endregion //VerifyColumnSortVersion
	
		#endregion // ColumnSortVersion
    
		#region DataSource

		/// <summary>
		/// The data source of this collection.
		/// </summary>
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Content ) ]
		internal object DataSource
		{
			get
			{
				return this.dataSource;
			}
			set
			{
				// Setting the same data source again does nothing. Any change goes through
				// SetDataBinding.
				if ( value != this.dataSource )
					this.SetDataBinding( value, this.dataMember );
			}
		}

		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		internal bool ShouldSerializeDataSource( )
		{
			return null != this.dataSource;
		}

		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		internal void ResetDataSource( )
		{
			this.DataSource = null;
		}

		#endregion // DataSource
    
		#region DataMember

		// The data member of this collection.
		internal string DataMember
		{
			get
			{
				return this.dataMember;
			}
			set
			{
				if ( value != this.dataMember )
					this.SetDataBinding( this.DataSource, value );
			}
		}

		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		internal bool ShouldSerializeDataMember( )
		{
			return null != this.dataMember && this.dataMember.Length > 0;
		}

		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		internal void ResetDataMember( )
		{
			this.DataMember = string.Empty;
		}

		#endregion // DataMember
    
		#region IsBandNodesCollection

		/// <summary>
		/// Returns whether the collection contains band nodes.
		/// </summary>
		public bool IsBandNodesCollection
		{
			get { return this.isBandNodesCollection; }
		}

		#endregion // IsBandNodesCollection

		#region SetDataBinding

		/// <summary>
		/// Sets the datasource and the datamember for this collection.
		/// </summary>
		/// <param name="dataSource">The data source.</param>
		/// <param name="dataMember">The data member.</param>
		public void SetDataBinding( object dataSource, string dataMember )
		{
			this.SetDataBindingHelper( dataSource, dataMember, false );
		}

		#endregion // SetDataBinding

		#region DataSource_Dispose

		private void DataSource_Dispose( object sender, EventArgs e )
		{
			// When the data source component is disposed, the collection unbinds itself.
			this.SetDataBinding( null, null );
		}

		#endregion // DataSource_Dispose

		#region BindingInfo
		internal BindingInfo BindingInfo
		{
			get { return this.bindingInfo; }
		}
		#endregion // BindingInfo
    
		#region BindingInfoManager

		internal BindingInfoManager BindingInfoManager
		{
			get
			{
				// Only a collection with its own DataSource holds the manager. Any other
				// collection throws.
				if ( !this.IsBoundRoot )
					throw new InvalidOperationException( "BindingInfoManager can only be accessed on a bound root" );

				if ( null == this.bindingInfoManager )
					this.bindingInfoManager = new BindingInfoManager( );

				return this.bindingInfoManager;
			}
		}

		#endregion // BindingInfoManager
    
		#region BoundNodeList

		internal NodeSparseArray BoundNodeList
		{
			get 
			{ 
				if ( null == this.boundNodeList )
					this.boundNodeList = new NodeSparseArray( );

				return this.boundNodeList;
			}
		}

		#endregion // BoundNodeList
    
		#region DecrementBoundRootDescendantCount

		private void DecrementBoundRootDescendantCount( )
		{
			if ( null != this.parentNode )
			{
				this.parentNode.DecrementBoundRootDescendantCount( );
				return;
			}

			if ( null != this.Control )
			{
				this.Control.DecrementBoundRootDescendantCount( );
				return;
			}
		}

		#endregion // DecrementBoundRootDescendantCount
    
		#region IncrementBoundRootDescendantCount

		private void IncrementBoundRootDescendantCount( )
		{
			if ( null != this.parentNode )
			{
				this.parentNode.IncrementBoundRootDescendantCount( );
				return;
			}

			if ( null != this.Control )
			{
				this.Control.IncrementBoundRootDescendantCount( );
				return;
			}
		}

		#endregion // IncrementBoundRootDescendantCount
    
		#region BumpDataListVersion

		private void BumpDataListVersion( )
		{
			if ( this.dataListVersion < int.MaxValue )
				this.dataListVersion++;
			else
				this.dataListVersion = 0;
		}

		#endregion // BumpDataListVersion
    
		#region CacheBoundNodes

		internal void CacheBoundNodes( bool recursive )
		{
			UltraTreeNode node;
			NodeEnumerator nodeEnumerator = this.GetEnumerator( );
			while ( nodeEnumerator.MoveNext( ) )
			{
				node = nodeEnumerator.Current;

				if ( this.IsBandNodesCollection )
				{
					this.CachedNodesHashtable[node.BandName] = node;				
				}
				else if ( this.IsBound )
				{
					if ( node.listObject != null )
					{
						object cacheKey = TreeUtils.GetObjectForRowComparision( node.listObject );

						this.CachedNodesHashtable[cacheKey] = node;
					}
				}
				else
				{
					break;
				}

				if ( recursive && node.HasNodesCollectionBeenCreated )
					node.Nodes.CacheBoundNodes( true );
			}
		}

		#endregion // CacheBoundNodes
    
		#region CachedNodesHashtable

		internal Hashtable CachedNodesHashtable
		{
			get
			{
				if ( null == this.cachedNodesHashtable )
					this.cachedNodesHashtable = new Hashtable( );

				return this.cachedNodesHashtable;
			}
		}

		#endregion // CachedNodesHashtable
    
		#region ResetCachedNodesHashtable

		internal void ResetCachedNodesHashtable( )
		{
			this.cachedNodesHashtable = null;
		}

		#endregion // ResetCachedNodesHashtable
    
		#region DataList

		internal IList DataList
		{
			get
			{
				return this.dataList;
			}
		}

		#endregion // DataList

		#region GetChildBandNode

		/// <summary>
		/// Given the specified band name, returns the child node with the matching band name.
		/// </summary>
		/// <param name="bandName"></param>
		/// <returns></returns>
		internal UltraTreeNode GetChildBandNode( string bandName )
		{
			if ( ! this.isBandNodesCollection )
				return null;

			UltraTreeNode node;

			NodeEnumerator nodesEnumerator = this.GetEnumerator( );
			while ( nodesEnumerator.MoveNext( ) )
			{
				node = nodesEnumerator.Current;

				if ( node.BandName == bandName )
					return node;
			}
        
			return null;
		}

		#endregion // GetChildBandNode
    
		#region GetBindingManager

		private BindingManagerBase GetBindingManager( object dataSource, string dataMember )
		{
			return this.GetBindingManager( dataSource, dataMember, false );
		}

		private BindingManagerBase GetBindingManager( 
			object dataSource, string dataMember, bool createNewBindingContext )
		{
			BindingContext rootBindingContext = null;

			if ( !createNewBindingContext )
			{
				if ( null == this.Control )
					return null;

				rootBindingContext = this.Control.BindingContext; 
			}
			else
			{
				rootBindingContext = new BindingContext( );
			}

			if ( null == rootBindingContext )
				return null;

			BindingManagerBase bindingManager = null;

			// A null data source gives no binding manager.
			if ( null != dataSource )
				bindingManager = rootBindingContext[dataSource, dataMember];
		
			return bindingManager;
		}

		#endregion // GetBindingManager
    
		#region GetBoundList
		private IList GetBoundList( )
		{
			if ( this.IsBoundRoot )
			{
				BindingManagerBase bindingManager = null;

				bindingManager = 
					GetBindingManager( this.dataSource, this.dataMember );

				CurrencyManager currencyManager =
					bindingManager as CurrencyManager;

				// The root and a child of a bound root band node take their list from the binding
				// manager's CurrencyManager.
				return currencyManager.List;
			}
			else if ( this.IsChildOfBoundRootBandNode )
			{
				BindingManagerBase bindingManager = this.GetBindingManager(
					parentNode.ParentNodesCollection.DataSource, parentNode.PropertyDescriptorInfo
					.GetFirstChapteredPropertyDescriptorName(this.GetParentDataColumnSet()) );

				CurrencyManager currencyManager =
					bindingManager as CurrencyManager;

				return currencyManager.List;
			}
			else if ( this.IsBandNodesCollection )
				return null;

			PropertyDescriptorCollection parentPropDesc = 
				this.GetParentPropertyDescriptorInfo().PropertyDescriptorCollection;

			string propertyName = this.GetParentPropertyDescriptorInfo()
			.GetFirstChapteredPropertyDescriptorName(this.GetParentDataColumnSet());

			if ( null == propertyName )
				return null;

			PropertyDescriptor parentPropDescFound = parentPropDesc[ propertyName ];

			object listObject = this.GetParentListObject();

			// Make sure the listobject isn't an internal dummy.
			//
			if ( listObject == UltraTree.dummyListObject )
				return null;

			// Wrap this statement in a try block since the value might be an object.
			//
			try
			{
				// The property value may not be a list, or reading it may throw. Both cases give
				// null, which means no list.
				return parentPropDescFound.GetValue( listObject ) as IList;
			}
			catch 
			{
				return null;
			}
		}
		#endregion // GetBoundList

		#region GetBoundActiveNode
		private UltraTreeNode GetBoundActiveNode( )
		{
			if ( this.IsBoundRoot || this.IsChildOfBoundRootBandNode )
				return this.GetNodeFromListIndex( this.bindingInfo.BindingManager.Position );

			UltraTreeNode p = this.parentNode;
			if ( p.isBandNode )
				p = p.Parent;

			UltraTreeNode boundActiveNode = p.ParentNodesCollection.GetBoundActiveNode( );
			if ( boundActiveNode == p )
				return this.GetNodeFromListIndex( this.bindingInfo.BindingManager.Position );

			return null;
		}
		#endregion // GetBoundActiveNode
    
		#region GetItemProperties

		private PropertyDescriptorCollection GetItemProperties( object listObject )
		{
			ArrayList list = new ArrayList(  );
			list.Add( listObject );

			BindingManagerBase bindingManager =
				this.GetBindingManager( list, null, true );

			return DataBindingUtils.GetItemProperties( bindingManager, GetItemPropertiesCreator );
		}

		private PropertyDescriptor GetItemPropertiesCreator( Type type, string name )
		{
			return new ValuePropertyDescriptor( type, this, name );
		}

		#endregion // GetItemProperties

		#region GetFullDataMember

		private string GetFullDataMember( )
		{
			if ( this.IsBoundRoot || this.IsChildOfBoundRootBandNode )
				return this.dataMember;

			UltraTreeNode p = this.parentNode;
			string text = string.Empty;
			// The members of the ancestors are joined with dots, for example "Orders" and "Items"
			// give "Orders.Items". Band nodes are skipped, so their own name is not part of the
			// path.
			if ( !p.isBandNode )
			{
				text = p.ParentNodesCollection.GetFullDataMember( );
				if ( text != null && text.Trim( ).Length > 0 )
					return p.ParentNodesCollection.GetFullDataMember( ) 
						+ "." + this.dataMember;
				else
					return this.dataMember;
			}
			else
			{
				p = p.Parent;
				if ( null == p )
				{
					text = this.Control == null ? null : this.Control.DataMember;
				}
				else
				{
					text = p.ParentNodesCollection.GetFullDataMember( );
				}
				if ( text != null && text.Trim( ).Length > 0 )
					return p.ParentNodesCollection.GetFullDataMember( ) 
						+ "." + this.dataMember;
				else
					return this.dataMember;
			}
		}
		#endregion // GetFullDataMember
    
		#region GetParentBindingInfo

		private BindingInfo GetParentBindingInfo( )
		{
			if ( this.IsBoundRoot )
				return null;

			UltraTreeNode parent = this.parentNode;

			if ( null == parent )
				return null;

			if ( ! parent.isBandNode || this.IsChildOfBoundRootBandNode )
				return parent.ParentNodesCollection.BindingInfo;

			parent = parent.Parent;

			if ( null == parent )
				return null;

			return parent.ParentNodesCollection.BindingInfo;
		}
		#endregion // GetParentBindingInfo
    
		#region GetParentListObject

		private object GetParentListObject( )
		{
			if ( null == this.DataSource )
			{
				UltraTreeNode parent = this.ParentNode;

				if ( null == parent )
					return null;

				return parent.ListObjectResolved;
			}
			else
				return this.DataSource;
		}
		#endregion // GetParentListObject

		#region GetParentDataColumnSet

		private UltraTreeColumnSet GetParentDataColumnSet( )
		{
			if ( this.IsBoundRoot || this.IsChildOfBoundRootBandNode )
				return null;

			UltraTreeNode parent = this.parentNode;
			if ( null == parent )
				return null;

			if ( !parent.isBandNode )
				return parent.DataColumnSetResolved;

			parent = parent.Parent;
			if ( null == parent )
				return null;

			return parent.DataColumnSetResolved;
		}
		#endregion // GetParentDataColumnSet

		#region GetParentPropertyDescriptorInfo

		// Returns the parent's node property descriptor info.
		//
		private PropertyDescriptorInfo GetParentPropertyDescriptorInfo( )
		{
			if ( null == this.DataSource )
			{
				// If we are not a root node data band then get the propinfodesc
				// object from the node upward in the tree.
				//
				UltraTreeNode parent = this.ParentNode;

				// A collection with no data source and no parent has no descriptor info.
				if ( null == parent )
					return null;

				return parent.PropertyDescriptorInfo;
			}
			else
				return this.propertyDescriptorInfo;
		}
		#endregion // GetParentPropertyDescriptorInfo
    
		#region GetNodeFromListIndex

		/// <summary>
		/// Internal method to lookup TreeNode by list index
		/// </summary>
		/// <param name="listIndex"></param>
		/// <returns></returns>
		internal UltraTreeNode GetNodeFromListIndex( int listIndex )
		{
			// make sure we are really bound
			if ( null == this.boundNodeList )
				return null;

			// return null if out of range
			if ( listIndex < 0 ||
				listIndex >= this.boundNodeList.Count)
				return null;

			UltraTreeNode node = (UltraTreeNode)this.boundNodeList[listIndex];
			return node;
		}
		#endregion // GetNodeFromListIndex

		#region GetRootDataNodesCollection

		/// <summary>
		/// Recurses up the tree to get the root data nodes collection.
		/// </summary>
		/// <returns></returns>
		internal TreeNodesCollection GetRootDataNodesCollection( )
		{
			if ( this.IsBoundRoot )
				return this;

			if ( null != this.ParentNode && null != this.ParentNode.ParentNodesCollection )
				return this.ParentNode.ParentNodesCollection.GetRootDataNodesCollection( );

			return null;
		}

		#endregion // GetRootDataNodesCollection

		#region IsBound
		/// <summary>
		/// Returns true if this collection is bound to a list.
		/// </summary>
		internal bool IsBound
		{
			get
			{
				// Make sure we are verifying the bindings.
				// This must be called at the beginning of the method. We can't put
				// it in the constructor as constructor is called even when datasource
				// is serialized with the control.
				//
				this.VerifyBoundNodes( );

				// Band node collections count as bound even though they have no binding info.
				if ( this.IsBandNodesCollection )
					return true;

				// We are bound if we have binding info.
				//
				return ( null != this.bindingInfo );
			}
		}
		#endregion // IsBound

		#region IsBoundRoot
		/// <summary>
		/// Returns true if this collection is bound root
		/// </summary>
		internal bool IsBoundRoot
		{
			get
			{
				// Only a collection with its own data source is a bound root. Child collections
				// are bound through their parents.
				return DataSource != null;
			}
		}

		#endregion // IsBoundRoot

		#region IsChildOfBoundRootBandNode
		/// <summary>
		/// Returns true if this collection is the child of a bound root node that displays that
		/// node as a band node.
		/// </summary>
		internal bool IsChildOfBoundRootBandNode
		{
			get
			{
				return 
					null != this.parentNode &&
					this.parentNode.isBandNode &&
					null != this.parentNode.ParentNodesCollection &&
					null != this.parentNode.ParentNodesCollection.DataSource;
			}
		}
		#endregion // IsChildOfBoundRootBandNode
    
		#region InitializeBindingManager

		private void InitializeBindingManager( )
		{
			// If this is a root datanode collection then use the dataset and datamember
			// settings to initialize the bindings manager.
			//
			if ( null != this.DataSource )
			{
				this.InitializeBindingManager( this.DataSource, this.DataMember );
			}
			else
			{
				// If we are not a root node data band then get the propinfodesc
				// object from the node upward in the tree.
				//
				PropertyDescriptorInfo propWrapper = this.GetParentPropertyDescriptorInfo();

				// The data member is null when there are no chaptered columns.
				//
				this.dataMember = propWrapper.GetFirstChapteredPropertyDescriptorName(this.GetParentDataColumnSet());

				string parentDataMember = GetFullDataMember( );
		
				// Initialize the additional member of the info object that
				// gives the band relationship.
				//
				TreeNodesCollection rootNodes = this.GetRootDataNodesCollection( );

				this.InitializeBindingManager( rootNodes.DataSource, parentDataMember );
			}
		}
		#endregion // InitializeBindingManager
    
		#region InitializeBindingManager

		private void InitializeBindingManager( object dataSource, string dataMember )
		{
			//Reset the binding manager and data list
			//
			this.ResetBindingManager(false);

			// Get the root collection so we can get hold of the binding info. We usually have it at the
			// root node collection level.
			//
			TreeNodesCollection rootNodes = this.GetRootDataNodesCollection( );
			if ( null == rootNodes )
				return;

			BindingManagerBase bindingManager =
				this.GetBindingManager( dataSource, dataMember );
			
			if ( null == bindingManager )
				return;

			// One BindingInfo per binding manager is shared through the root's manager.
			BindingInfo info = rootNodes.BindingInfoManager.GetBindingInfo( bindingManager );
			if ( null == info )
			{
				if ( this.IsBoundRoot )
					info = new BindingInfo( this.Control, bindingManager, this, this.dataMember );
				else
					info = new BindingInfo( this.Control, bindingManager, this.GetParentBindingInfo( ),
						this.parentNode.BandName, this.dataMember );

				rootNodes.BindingInfoManager.Add( bindingManager, info );
			}

			// assign the new info
			this.bindingInfo = info;

			// Initialize the prop desc
			//
			this.InitializePropertyDescriptorInfo();				
		}
		#endregion // InitializeBindingManager
    
		#region InitializeDataList

		private void InitializeDataList( )
		{
			// Reset any existing data cached in the band and binding manager
			//
			this.ResetDataList( false );

			// List can be null if there's no linked field.
			//
			this.dataList = GetBoundList( );

			// If there's no data list then return.
			//
			if ( null == this.dataList )
				return;
			
			IBindingList iBindingList = this.dataList as IBindingList;

			// If the list doesn't support IBindingList then return.
			//
			if ( null == iBindingList )
				return;

			// Hook into the list changed event
			//
			iBindingList.ListChanged += new ListChangedEventHandler( this.dataList_ListChanged );
		}
		#endregion // InitializeDataList
    
		#region InitializePropertyDescriptorInfo

		private void InitializePropertyDescriptorInfo( )
		{
			PropertyDescriptorCollection newPropertyDescriptorCollection = null;

			if ( null == this.bindingInfo || null == this.bindingInfo.BindingManager )
				return;

			newPropertyDescriptorCollection =
				DataBindingUtils.GetItemProperties( bindingInfo.BindingManager, GetItemPropertiesCreator );

			this.propertyDescriptorInfo = 
				this.Control.PropertyDescriptorManager.GetPropDescWrapper( 
				newPropertyDescriptorCollection );
		}
		#endregion // InitializePropertyDescriptorInfo

		#region PopulateBandNodes

		private void PopulateBandNodes( string[] chapteredColumnNames )
		{
			// Clear the cached status.
			boundNodesDirty = false;

			// Cache all bound nodes so the performance improves for large number of bound
			// node redundant clears and repopulates.
			//
			this.CacheBoundNodes( false );

			this.ClearHelper( false );

			PropertyDescriptorCollection parentPropDesc;
			if ( null == this.dataSource )
				parentPropDesc = this.parentNode.PropertyDescriptorInfo.PropertyDescriptorCollection;
			else
				parentPropDesc = this.propertyDescriptorInfo.PropertyDescriptorCollection;

			// Create a new bound node list.
			//
			this.ResetBoundNodeList();

			// The flag is set before the nodes are added, so IsBound is true for this collection
			// while it is being filled.
			this.isBandNodesCollection = true;

			// Notifiy the control that we are about to populate the siblings
			//
			BeforeDataNodesCollectionPopulatedEventArgs args = 
				new BeforeDataNodesCollectionPopulatedEventArgs( this );

			this.Control.FireEvent( TreeEventIds.BeforeDataNodesCollectionPopulated,
				args );

			UltraTreeColumnSet columnSet = this.GetParentDataColumnSet();
			// initialize this first so we have the columns
			this.InitializeDataList();

			foreach ( string name in chapteredColumnNames )
			{
				// see if the column was defined in the columns
				if (columnSet != null)
				{
					int index = columnSet.Columns.IndexOf(name);

					// A name defined in the parent column set is only shown when that column is
					// chaptered and visible.
					if (index < 0 || !columnSet.Columns[index].IsChaptered || !columnSet.Columns[index].Visible)
						continue;
				}
				
				UltraTreeNode band = null;
				bool bandCached = false;

				// Reuse cached node which doesn't have a data object.
				//
				if ( null != this.cachedNodesHashtable )
				{
					// Band nodes are cached by band name, so a node with the same name is reused.
					band = this.cachedNodesHashtable[ name ] as UltraTreeNode;
					if ( null != band )
						bandCached = true;
				}

				if ( null == band )
					band = new UltraTreeNode( this.owningControl, this.parentNode, null, name );

				band.isBandNode = true;

                PropertyDescriptor childDesc = parentPropDesc.Find(name, true);

                // wrap the prop desc
                PropertyDescriptorInfo propWrapper =
					Control.PropertyDescriptorManager.GetPropDescWrapper( childDesc );



				// A band node carries no row object, only the property descriptor of its child
				// list.
				band.listObject = null;
				band.PropertyDescriptorInfo = propWrapper;
			
				this.BoundNodeList.Add( band );
				// BoundNodeList and the display list get the node in the same position, so list
				// indexes and node indexes match.
				this.InsertNodeHelper( this.List.Count, band, false );

				// Dirty the bound nodes of the band node's child collection.
				//
				if ( band.HasNodesCollectionBeenCreated )
					band.Nodes.SetBoundNodesDirty( true, true );

				// Fire InitializeDataNode event since we have a new node now.
				//
				InitializeDataNodeEventArgs initHandlerArgs = new InitializeDataNodeEventArgs( band, bandCached );
				this.Control.FireEvent( TreeEventIds.InitializeDataNode, initHandlerArgs );
			}

			// Notify events about completing the repopulating of the root level data nodes.
			//
			AfterDataNodesCollectionPopulatedEventArgs rboundargs = 
				new AfterDataNodesCollectionPopulatedEventArgs( this );
			this.Control.FireEvent( TreeEventIds.AfterDataNodesCollectionPopulated,
				rboundargs );
		}
		#endregion // PopulateBandNodes

		#region PopulateBoundNodes

		private void PopulateBoundNodes( )
		{
			// Cache all bound nodes so the performance improves for large number of bound
			// node redundant clears and repopulates.
			//
			this.CacheBoundNodes( false );

			this.ClearHelper( false );

			this.isBandNodesCollection = false;

			if ( !this.IsBound )
				return;

			BindingManagerBase bindingManager = bindingInfo.BindingManager;

			PropertyDescriptorCollection newPropertyDescriptorCollection =
				DataBindingUtils.GetItemProperties( bindingManager,
				GetItemPropertiesCreator );

			PropertyDescriptorInfo wrapper =
				Control.PropertyDescriptorManager.GetPropDescWrapper(newPropertyDescriptorCollection);

			// A column set may be generated and added before the population events fire.
			this.VerifyAutoGeneratedColumnSet( wrapper );

			// Notifiy the control that we are about to populate the siblings
			//
			BeforeDataNodesCollectionPopulatedEventArgs args = 
				new BeforeDataNodesCollectionPopulatedEventArgs( this );

			this.Control.FireEvent( TreeEventIds.BeforeDataNodesCollectionPopulated,
				args );

			UltraTreeColumnSet columnSet = this.GetColumnSetResolved(true);

			// With no data or a placeholder parent, no nodes are created, except for two
			// placeholder nodes in design mode.
			if ( null == this.dataList || this.dataList.Count == 0 || 
				 ( null != this.ParentNode && this.ParentNode.listObject == UltraTree.dummyListObject ) )
			{
                // check to see if we are in the ide and if we are populate a dummy
                // node collection so devs see the tree behaving as at runtime with
                // respect to band vs row nodes
				if ( this.Control.IsDesignMode )
				{
					// populate dummy rows
                    for ( int i = 0; i < 2; i++)
                    { 
						UltraTreeNode node = new UltraTreeNode( this.owningControl, this.parentNode );

						node.listObject  = UltraTree.dummyListObject;
						node.PropertyDescriptorInfo = wrapper;

						this.InsertNodeHelper( this.List.Count, node, false );
					}
				}

				return;
			}
			
			// A typed list shares one descriptor wrapper for all rows. Any other list gets
			// descriptors for each row.
			bool isTyped = this.dataList is ITypedList;

			for ( int i = 0; i < this.dataList.Count; i++ )
			{
				object theDataObject = this.dataList[i];

				UltraTreeNode node = null;
				bool nodeCached = false;

				// Reuse cached node.
				//
				if ( null != this.cachedNodesHashtable )
				{
					// Cached nodes are found by the row's comparison key, so the same row gets its
					// old node back.
					object theCacheKeyObject = TreeUtils.GetObjectForRowComparision( theDataObject );

					node = this.cachedNodesHashtable[ theCacheKeyObject ] as UltraTreeNode;
					if ( null != node )
						nodeCached = true;
				}

				if ( null == node )
					node = new UltraTreeNode( this.owningControl, this.parentNode );

				node.listObject  = theDataObject;

				if ( ! isTyped )
				{
					PropertyDescriptorCollection props = this.GetItemProperties( theDataObject );
					wrapper = Control.PropertyDescriptorManager.GetPropDescWrapper( props );
				}

				node.PropertyDescriptorInfo = wrapper;

				this.BoundNodeList.Add( node );
				this.InsertNodeHelper( this.List.Count, node, false );

				// Dirty the bound nodes of the node's child collection.
				//
				if ( node.HasNodesCollectionBeenCreated )
					node.Nodes.SetBoundNodesDirty( true, true );

				// Fire InitializeDataNode event since we have new node now.
				//
				InitializeDataNodeEventArgs initHandlerArgs = new InitializeDataNodeEventArgs( node, nodeCached );
				this.Control.FireEvent( TreeEventIds.InitializeDataNode, initHandlerArgs );
			}

			AfterDataNodesCollectionPopulatedEventArgs rboundargs = 
				new AfterDataNodesCollectionPopulatedEventArgs( this );
			this.Control.FireEvent( TreeEventIds.AfterDataNodesCollectionPopulated,
				rboundargs );

		}
		#endregion // PopulateBoundNodes
    
		#region RefreshShowBandNode

		// Refreshes the child row collections.
		//
		internal void RefreshShowBandNode( )
		{
			UltraTreeNode node;

			NodeEnumerator nodesEnumerator = this.GetEnumerator( );
			while ( nodesEnumerator.MoveNext( ) )
			{
				node = nodesEnumerator.Current;

				if ( node.HasNodesCollectionBeenCreated )
				{
					if ( node.BoundRootDescendantCount > 0 )
						node.Nodes.RefreshShowBandNode( );
				}
			}

			if ( this.IsBoundRoot )
				this.ResetDataBinding( );
		}
		#endregion // RefreshShowBandNode
    
		#region ResetDataBinding

		// Private method for recursively resetting the data binding.
		// This will go through all bound nodes and reinitialize them
		// using the current data.
		// We need to reset the bound node list to make sure that it is in
		// synch with the datalist.
		//
		private void ResetDataBinding( )
		{
			// Order matters: nodes are marked clean so the reset does not repopulate, then cached,
			// then unbound, then cleared, and finally marked dirty so the next access rebuilds
			// them.
			this.SetBoundNodesDirty( false, true );

			this.CacheBoundNodes( true );

			this.ResetBindingManager( true );
			this.ResetDataList( true );

			this.ClearHelper( false );

			this.SetBoundNodesDirty( true, true );
			
			// Ensure the tree column sets are generated.
			//
			if ( null != this.Control )
				this.Control.EnsureTreeColumnSetsGenerated( );
		}
		#endregion // ResetDataBinding
    
		#region ResetBindingManager

		internal void ResetBindingManager( bool recursive )
		{
			// see if we should reset the child collections also
			if (recursive)
			{
				// Child collections are reset before this one loses its binding info.
				foreach ( UltraTreeNode node in this.List )
				{
					if (node.HasNodesCollectionBeenCreated)
						node.Nodes.ResetBindingManager(true);
				}
			}

			// Dropping the binding info makes IsBound false, unless this is a band node
			// collection.
			this.bindingInfo = null;
			this.propertyDescriptorInfo = null;

			// Because of the way the Property wrapper is stored on the
			// control it is not possible to reset it when an individual
			// banded is unbound, so we must reset the whole control.
			if ( null != this.Control )
				this.Control.ResetPropertyDescriptorManager();
		}
		#endregion // ResetBindingManager
    
		#region ResetBoundNodeList

		internal void ResetBoundNodeList( )
		{
			this.ResetBoundNodeList( false );
		}

		/// <summary>
		/// Resets the bound node list, optionally of the child collections as well.
		/// </summary>
		internal void ResetBoundNodeList( bool recursive )
		{
			// see if we should reset the child collections also
			if (recursive)
			{
				foreach ( UltraTreeNode node in this.List )
				{
					if (node.HasNodesCollectionBeenCreated)
						node.Nodes.ResetBoundNodeList(true);
				}
			}

			this.boundNodeList = null;
		}
		#endregion // ResetBoundNodeList
    
		#region ResetDataList

		internal void ResetDataList( bool recursive )
		{
			// see if we should reset the child collections also
			if (recursive)
			{
				foreach ( UltraTreeNode node in this.List )
				{
					if (node.HasNodesCollectionBeenCreated)
						node.Nodes.ResetDataList(true);
				}
			}

			IBindingList bindingList;

			// Unhook from the event
			//
			if ( null != (bindingList = this.dataList as IBindingList ) )
			{
				// The handler is unhooked before the list reference is dropped, so no further
				// changes from the old list reach this collection.
				bindingList.ListChanged -=
					new ListChangedEventHandler( this.dataList_ListChanged );
			}

			this.ResetBoundNodeList( );
			this.dataList = null;

		}
		#endregion // ResetDataList

		#region SetBoundNodesDirty

		internal void SetBoundNodesDirty( bool dirty, bool recursive )
		{
			// set the child collections also
			if ( recursive )
			{
				foreach ( UltraTreeNode node in this.List )
				{
					if (node.HasNodesCollectionBeenCreated)
						node.Nodes.SetBoundNodesDirty( dirty, true );
				}
			}

			this.boundNodesDirty = dirty;
			// Every dirty-state change also clears the band flag. The next population sets it
			// again if needed.
			this.isBandNodesCollection = false;
		}
		#endregion // SetBoundNodesDirty

		#region SetDataBindingHelper

		internal void SetDataBindingHelper( object dataSource, string dataMember, bool forceUpdate )
		{
			// A bound child collection takes its binding from its ancestors and cannot be given
			// its own.
			if ( this.IsBound && ! this.IsBoundRoot )
			{
				throw new InvalidOperationException( SR.GetString("LE_Exception_55") );
			}

			bool setDataSource = false;
			bool setDataMember = false;

			// Object.Equals() checks for reference equality first, so you'll never
			// have to check object equality with == prior to invoking Equals on an object
			//
			setDataSource = null != dataSource && ( false == dataSource.Equals(this.dataSource) ) ||
				( null != this.dataSource && false == this.dataSource.Equals(dataSource) );
			setDataMember = dataMember != this.DataMember;

			// Return if neither is set.
			if (!forceUpdate && !setDataSource && !setDataMember)
				return;

			// The before-change notification is skipped for forced updates and during
			// initialization.
			if ( !forceUpdate &&
				null != this.Control &&
				!this.Control.Initializing )
			{
				this.Control.OnBeforeDataSourceChanged( EventArgs.Empty );
			}

			this.boundNodesDirty = true;

			if ( setDataSource )
			{
				// Unhook from the data source when resetting it.
				//
				if ( null != this.dataSource && this.dataSource is IComponent )
					( (IComponent)this.dataSource ).Disposed -= new EventHandler( this.DataSource_Dispose );

				this.dataSource = dataSource;

				if ( null != this.dataSource && this.dataSource is IComponent )
				{
					( (IComponent)this.dataSource ).Disposed += new EventHandler( this.DataSource_Dispose );
				}
			}

			if ( setDataMember )
				this.dataMember = dataMember;

			// During initialization the values are only stored. Binding happens later.
			if ( this.Control.Initializing )
				return;

			if ( setDataSource )
			{
				if ( null != this.DataSource )
					this.IncrementBoundRootDescendantCount( );
				else
				{
					// Unbinding resets all descendant binding state right away. Binding to a new
					// source waits for VerifyBoundNodes below.
					this.DecrementBoundRootDescendantCount( );
					this.ResetDataBinding( );
				}
			}
			
			if ( setDataSource )
				this.NotifyPropChange( PropertyIds.DataSource );

			if ( setDataMember )
				this.NotifyPropChange( PropertyIds.DataMember );

			this.VerifyBoundNodes( );

			// Ensure the tree column sets are generated.
			//
			this.Control.EnsureTreeColumnSetsGenerated( );
		}
		#endregion // SetDataBindingHelper

		#region SetBindingManagerPosition

		// Synchronizes the position of the binding manager with the specified new active node.
		//
		internal void SetBindingManagerPosition( UltraTreeNode newActiveNode )
		{
			if ( null == this.Control || null == this.bindingInfo || null == this.bindingInfo.BindingManager )
				return;

			if ( ! this.Control.SynchronizeCurrencyManager )
				return;

			// The previous flag value is restored in finally, so nested calls and exceptions leave
			// it as it was.
			bool oldInSetBindingManagerPosition = this.Control.inSetBindingManagerPosition;
			this.Control.inSetBindingManagerPosition = true;
			try
			{
				if ( this.IsBoundRoot || this.IsChildOfBoundRootBandNode )
				{
					this.bindingInfo.BindingManager.Position = this.BoundNodeList.IndexOf( newActiveNode );
				}
				else
				{
					// Call this method on the first non band node ancestor. Not doing this
					// will result in the curency manager's position being set 1 off.
					//
					UltraTreeNode p = this.ParentNode;
					// Band nodes have no list position, so the parent's position is set from the
					// first non-band ancestor.
					if ( this.ParentNode.isBandNode )
						p = p.Parent;

					p.ParentNodesCollection.SetBindingManagerPosition( p );
                    bindingInfo.BindingManager.Position = this.BoundNodeList.IndexOf(newActiveNode);
				}
			}
			finally
			{
				this.Control.inSetBindingManagerPosition = oldInSetBindingManagerPosition;
			}
		}

		#endregion // SetBindingManagerPosition
		
		#region ShouldChildrenBeBandNodes
		private bool ShouldChildrenBeBandNodes( PropertyDescriptorInfo propsWrapper )
		{
			ShowBandNodes showBands = this.Control.ShowBandNodes;

			if ( ! this.IsBoundRoot )
			{
				// Band nodes never directly contain further band nodes.
				if ( this.parentNode.isBandNode )
					return false;
			
				if ( ShowBandNodes.Always == showBands )
					return true;

				// Band nodes are needed when there is more than one visible chaptered column.
				return 1 < propsWrapper.GetChapteredPropertyDescriptorNames(this.GetParentDataColumnSet()).Length;
			}
			else
				return !TreeUtils.HasNonChapteredColumns( propsWrapper.PropertyDescriptorCollection );
		}
		#endregion // ShouldChildrenBeBandNodes

		#region VerifyAutoGeneratedColumnSet

		private void VerifyAutoGeneratedColumnSet( PropertyDescriptorInfo propWrapper )
		{
			UltraTreeColumnSet set = this.GetColumnSetResolved( false );

			// A column set is generated only when no set resolves without the root column set. Its
			// key is the data member.
			if ( this.Control.ColumnSettings.AutoGenerateColumnSets && null == set )
			{
				UltraTreeColumnSet newSet = TreeUtils.GenerateColumnSet(propWrapper.PropertyDescriptorCollection);
				
				newSet.Key = dataMember;

				this.Control.ColumnSettings.ColumnSets.Add(newSet);

				ColumnSetGeneratedEventArgs args = new ColumnSetGeneratedEventArgs(newSet);
				this.Control.FireEvent(TreeEventIds.ColumnSetGenerated, args);
			}
		}

		#endregion // VerifyAutoGeneratedColumnSet

		#region VerifyBoundNodes

		internal void VerifyBoundNodes( )
		{
			// Re-entry guard. Population reads Count and indexers, which call back into this
			// method.
			if ( this.inVerifyBoundNodes )
				return;

			if ( null == this.Control || this.Control.Initializing )
				return;

			// If the column structure has not been modified (col sets, or columns) then return
			// without trying to rebind.
			// Don't do the optimized checks if bound nodes are already dirty.
			//
			if ( ! this.boundNodesDirty )
			{
				// When nothing is dirty, a cheap check of the column structure version skips the
				// rebuild. Only a changed parent column set or list column version makes the nodes
				// dirty.
				if ( this.lastColumnStructureVersion == this.Control.ColumnStructureVersion )
					return;

				this.lastColumnStructureVersion = this.Control.ColumnStructureVersion;

				UltraTreeColumnSet columnSet = this.GetParentDataColumnSet( );
				if ( this.lastParentColumnSet != columnSet )
				{
					this.boundNodesDirty = true;
					this.lastParentColumnSet = columnSet;
					if ( null != columnSet )
						this.lastListColumnVersion = columnSet.ListColumnsVersion;
					else
						this.lastListColumnVersion = 0;
				}
				else if ( null == columnSet )
				{
					this.lastListColumnVersion = 0;
				}
				else if ( columnSet.ListColumnsVersion != this.lastListColumnVersion )
				{
					this.boundNodesDirty = true;
					this.lastListColumnVersion = columnSet.ListColumnsVersion;
				}

				if ( ! this.boundNodesDirty )
					return;
			}

            // disable the code below from dirtying the control until
            // we are done
            //
            bool preventPropChangeNotification = this.Control.preventPropChangeNotification;

			try
			{
				this.inVerifyBoundNodes = true;

				// This flag is used by the designer serializer to figure out if control changes
				// are caused as a result of deserializing the control or if they are happening
				// through the designer.
				//
				this.Control.InternalDesignerChangeNotificationsDisabled = true;

                if (this.Control.IsDesignMode)
                    this.Control.preventPropChangeNotification = true;

                if(null != this.DataSource )
					this.InitializeBindingManager( );

				// If we are not a root node data band then get the propinfodesc
				// object from the node upward in the tree.
				//
				PropertyDescriptorInfo propWrapper = 
					this.GetParentPropertyDescriptorInfo( );
				// With no descriptor info there is nothing to bind; finally still marks the nodes
				// clean.
				if ( null == propWrapper )
					return;

				string[] chapteredColumnNames = propWrapper.GetChapteredPropertyDescriptorNames();


				// Determine whether or not we have all chaptered columns
				//
				bool shouldRetrieveBandNodes = ShouldChildrenBeBandNodes( propWrapper );

				if ( shouldRetrieveBandNodes )
				{
					this.PopulateBandNodes( chapteredColumnNames );
				}
				else
				{
					UltraTreeColumnSet columnSet = this.GetParentDataColumnSet();

					this.lastParentColumnSet = columnSet;
					if ( null != columnSet )
					{
						this.lastListColumnVersion = columnSet.ListColumnsVersion;

						string propName = propWrapper.GetFirstChapteredPropertyDescriptorName();
						int index = columnSet.Columns.IndexOf(propName);

						// if we don't have the column bail out
						if (index < 0)
						{
							this.ClearHelper(false);
							return;
						}

						UltraTreeNodeColumn column =
							columnSet.Columns[index];

						if (!column.IsChaptered || !column.Visible)
						{
							this.ClearHelper(false);
							return;
						}
					}
					else
					{
						this.lastListColumnVersion = 0;
					}

					// We have to initialize the list before the binding manager.
					//
					this.InitializeDataList( );

					// Make sure the binding manger is initialized as well.
					//
					if ( null == this.dataSource )
						this.InitializeBindingManager( );

					// Populate the child band's linked nodes.
					//
					this.PopulateBoundNodes( );
				}

			}
			finally
			{
				// The cache is only useful during one population. Finally always marks the nodes
				// clean, even after an early return or an exception.
				this.ResetCachedNodesHashtable( );

				this.boundNodesDirty = false;
				this.inVerifyBoundNodes = false;

				this.Control.InternalDesignerChangeNotificationsDisabled = false;

                if (this.Control.IsDesignMode) 
                    this.Control.preventPropChangeNotification =
                        preventPropChangeNotification;

			}
		}

		#endregion // VerifyBoundNodes

		#region VerifyCanAdd

		private void VerifyCanAdd( )
		{
			this.VerifyBoundNodes( );

			// Add, Clear and Remove all refresh the bound state before checking it, so a
			// collection that just became bound is rejected.
			if ( this.IsBound )
			{
				throw new InvalidOperationException( SR.GetString("LE_Exception_50") );
			}
		}

		#endregion // VerifyCanAdd

		#region VerifyCanClear

		private void VerifyCanClear( )
		{
			this.VerifyBoundNodes( );

			if ( this.IsBound )
			{
				throw new InvalidOperationException( SR.GetString("LE_Exception_49") );
			}
		}

		#endregion // VerifyCanClear

		#region VerifyCanRemove

		private void VerifyCanRemove( )
		{
			this.VerifyBoundNodes( );

			if ( this.IsBound )
			{
				throw new InvalidOperationException( SR.GetString("LE_Exception_51") );
			}
		}

        #endregion // VerifyCanRemove

        #region dataList_ListChanged

        private void dataList_ListChanged(object sender, ListChangedEventArgs e)
		{
			switch ( e.ListChangedType )
			{
				case ListChangedType.ItemAdded :
					this.dataList_ItemAdded( e );
					break;

				case ListChangedType.ItemChanged :
					this.dataList_ItemChanged( e );
					break;

				case ListChangedType.ItemDeleted :
					this.dataList_ItemDeleted( e );
					break;

				case ListChangedType.ItemMoved :
					this.dataList_ItemMoved( e );
					break;

				case ListChangedType.PropertyDescriptorAdded :
					this.dataList_PropertyDescriptorAdded( e );
					break;

				case ListChangedType.PropertyDescriptorChanged :
					this.dataList_PropertyDescriptorChanged( e );
					break;

				case ListChangedType.PropertyDescriptorDeleted :
					this.dataList_PropertyDescriptorDeleted( e );
					break;

				case ListChangedType.Reset :
					this.dataList_Reset( e );
					break;
			}
		}
		#endregion // dataList_ListChanged

		#region dataList_ItemAdded
		private void dataList_ItemAdded( ListChangedEventArgs e )
		{
			if ( this.boundNodesDirty )
				return;

			int nodeCount = null == this.boundNodeList ? 0 : this.boundNodeList.Count;
			int dataItemCount = null == this.dataList ? 0 : this.dataList.Count;

			// If the node count already matches the data list, the node has already been
			// created, so treat this as an item change.
			//
			if ( nodeCount >= dataItemCount )
			{
				this.dataList_ItemChanged( e );
				return;
			}

			if ( ! this.IsBound )
			{
				this.InitializeBindingManager( );
			}

			object rowData = this.dataList[ e.NewIndex ];

			// Create a new node.
			//
			UltraTreeNode node = new UltraTreeNode( this.owningControl, this.parentNode ); 

			node.listObject = rowData;

			PropertyDescriptorCollection props;

			if ( this.dataList is ITypedList )
			{
				props = DataBindingUtils.GetItemProperties( this.bindingInfo.BindingManager,
					GetItemPropertiesCreator );
			}
			else
			{
				props = GetItemProperties(rowData);
			}

			PropertyDescriptorInfo propWrapper =
				Control.PropertyDescriptorManager.GetPropDescWrapper( props );

			node.PropertyDescriptorInfo = propWrapper;


			// BoundNodeList follows list order at NewIndex, while the display list always appends
			// at the end.
			this.BoundNodeList.Insert( e.NewIndex, node );
			this.InsertNodeHelper( this.List.Count, node, false );
		}
		#endregion // dataList_ItemAdded
    
		#region dataList_ItemChanged

		private void dataList_ItemChanged( ListChangedEventArgs e )
		{
			if ( this.boundNodesDirty )
				return;

			UltraTreeNode node = this.GetNodeFromListIndex( e.NewIndex );
			if ( null == node )
				return;

			node.RecalcSize = true;

			// Dirty the child elements of the NodeClientAreaUIElement.
			//
			UIElement nodeElement = node.UIElement;
			if ( null == nodeElement )
				return;
				
			UIElement clientAreaElement = nodeElement.GetAncestor( typeof( NodeClientAreaUIElement ) );
			if ( null == clientAreaElement )
				return;

			clientAreaElement.DirtyChildElements( );
		}

		#endregion // dataList_ItemChanged
    
		#region dataList_ItemDeleted

		private void dataList_ItemDeleted( ListChangedEventArgs e )
		{
			if ( this.boundNodesDirty )
				return;

			int nodeCount = null == this.boundNodeList ? 0 : this.boundNodeList.Count;
			int dataItemCount = null == this.dataList ? 0 : this.dataList.Count;

			// The node is only removed when there are more nodes than items, which guards against
			// a deletion that was already handled.
			if ( nodeCount <= dataItemCount )
				return;

			UltraTreeNode node = this.GetNodeFromListIndex( e.NewIndex );
			if ( null == node )
				return;

			this.BoundNodeList.Remove( node );
			this.Remove( node, false );
            
			// The node is disposed after it leaves both lists. The version bump marks the data
			// list as changed.
			node.Dispose();
			
			this.BumpDataListVersion( );
		}
		#endregion // dataList_ItemDeleted
    
		#region dataList_ItemMoved

		private void dataList_ItemMoved( ListChangedEventArgs e )
		{
			if ( this.boundNodesDirty )
				return;

			int oldIndex = e.OldIndex;
			int newIndex = e.NewIndex;

			int nodeCount = null == this.boundNodeList ? 0 : this.boundNodeList.Count;

			if ( oldIndex >= 0 && oldIndex < nodeCount &&
				newIndex >= 0 && newIndex < nodeCount )
			{
				UltraTreeNode node = (UltraTreeNode)this.boundNodeList[ oldIndex ];

				// The bound list is only reordered when the node's list index still matches the
				// old position.
				if ( null == node || node.ListIndex == oldIndex )
				{
					this.boundNodeList.RemoveAt( oldIndex );
					this.boundNodeList.Insert( newIndex, node );
				}
			}
			else if ( null != this.boundNodeList && null != this.dataList &&
				nodeCount != this.dataList.Count )
			{
				// If the bound node list is out of sync with the data list then
				// reinitialize the bound nodes.
				//
				this.dataList_Reset( e );
			}
		}
		#endregion // dataList_ItemMoved
		
		#region dataList_PropertyDescriptorAdded

		private void dataList_PropertyDescriptorAdded( ListChangedEventArgs e )
		{
			// Don't automatically add columns to the band node's column sets.
			//
			if ( null != this.Control && null != this.Control.ColumnSettings && 
				this.Control.ColumnSettings.AutoGenerateColumnSets &&
				! this.IsBandNodesCollection )
			{
				UltraTreeColumnSet set = this.GetColumnSetResolved( false );
				if ( null != set )
				{
					PropertyDescriptorInfo oldPropDescInfo = this.propertyDescriptorInfo;
					this.InitializePropertyDescriptorInfo( );
					PropertyDescriptorInfo newPropDescInfo = this.propertyDescriptorInfo;

					PropertyDescriptor[] newDescriptors = PropertyDescriptorInfo.FindDifferentPropertyDescriptors( newPropDescInfo, oldPropDescInfo );
					if ( null != newDescriptors )
					{
						foreach( PropertyDescriptor desc in newDescriptors )
						{
							if ( ! set.Columns.Exists( desc.Name ) )
							{
								UltraTreeNodeColumn col = TreeUtils.GenerateColumn( desc );
								set.Columns.Add( col );
							}
						}
					}
				}

			}

			// Band node collections keep their nodes when a column is added. Other collections
			// rebuild.
			if ( ! this.IsBandNodesCollection )
				this.ResetDataBinding( );
		}
		#endregion // dataList_PropertyDescriptorAdded

		#region dataList_PropertyDescriptorChanged

		private void dataList_PropertyDescriptorChanged( ListChangedEventArgs e )
		{
			// Don't automatically modify the columns in column sets for band nodes collections.
			//
			if ( null != this.Control && null != this.Control.ColumnSettings && 
				this.Control.ColumnSettings.AutoGenerateColumnSets &&
				! this.IsBandNodesCollection )
			{
				UltraTreeColumnSet set = this.GetColumnSetResolved( false );
				if ( null != set )
				{
					PropertyDescriptorInfo oldPropDescInfo = this.propertyDescriptorInfo;

					if ( null != oldPropDescInfo )
					{
						foreach ( PropertyDescriptor oldDesc in oldPropDescInfo.PropertyDescriptorCollection )
						{
							// Columns are updated using their original names, so renamed
							// properties keep their columns.
							string oldPropName = (string)oldPropDescInfo.OriginalPropNames[ oldDesc ];
							if ( oldDesc.Name != oldPropName )
							{
								int indexOfCol = set.Columns.IndexOf( oldPropName );
								if ( indexOfCol >= 0 )
									TreeUtils.GenerateColumn( oldDesc, set.Columns[ indexOfCol ] );
							}
						}
					}

					this.InitializePropertyDescriptorInfo( );
					PropertyDescriptorInfo newPropDescInfo = this.propertyDescriptorInfo;

					// Loop through the new descriptors and change the corresponding columns.
					//
					PropertyDescriptor[] newDescriptors = PropertyDescriptorInfo.FindSamePropertyDescriptors( newPropDescInfo, oldPropDescInfo );
					if ( null != newDescriptors )
					{
						foreach ( PropertyDescriptor desc in newDescriptors )
						{
							int indexOfCol = set.Columns.IndexOf( desc.Name );
							if ( 0 <= indexOfCol )
								TreeUtils.GenerateColumn( desc, set.Columns[indexOfCol] );
						}
					}
				}


			}
			
			this.ResetDataBinding( );
		}
		#endregion // dataList_PropertyDescriptorChanged

		#region dataList_PropertyDescriptorDeleted

		private void dataList_PropertyDescriptorDeleted( ListChangedEventArgs e )
		{
			// Don't automatically modify the columns in column sets for band nodes collections.
			//
			if ( null != this.Control && null != this.Control.ColumnSettings && 
				this.Control.ColumnSettings.AutoGenerateColumnSets &&
				! this.IsBandNodesCollection )
			{
				UltraTreeColumnSet set = this.GetColumnSetResolved( false );
				if ( null != set )
				{
					PropertyDescriptorInfo oldPropDescInfo = this.propertyDescriptorInfo;
					this.InitializePropertyDescriptorInfo( );
					PropertyDescriptorInfo newPropDescInfo = this.propertyDescriptorInfo;

					PropertyDescriptor[] oldDescriptors = PropertyDescriptorInfo.FindDifferentPropertyDescriptors( oldPropDescInfo, newPropDescInfo );
					if ( null != oldDescriptors )
					{
						foreach( PropertyDescriptor desc in oldDescriptors )
						{
							int indexOfCol = set.Columns.IndexOf( desc.Name );
							if ( 0 <= indexOfCol )
							{
								UltraTreeNodeColumn col = set.Columns[indexOfCol];
								set.Columns.Remove( col );
							}
						}
					}
				}

			}

			this.ResetDataBinding( );

		}
		#endregion // dataList_PropertyDescriptorDeleted

		#region dataList_Reset

		/// <summary>
		/// Handler for the reset event of the binding list.
		/// </summary>
		/// <param name="e"></param>
		private void dataList_Reset( ListChangedEventArgs e )
		{
			this.ResetDataBinding( );
		}
		#endregion // dataList_Reset

		#region Count

		/// <summary>
		/// Returns the number of items in the collection.
		/// </summary>
		public override int Count
		{
			get
			{
				// Count refreshes bound nodes and the sort first, so it can change as a side
				// effect of reading it.
				this.VerifyBoundNodes( );

                this.VerifyColumnSortVersion();

				return base.Count;
			}	

		}

		#endregion // Count

		#region ListCount

		/// <summary>
		/// Returns the number of items in the underlying list without verifying the bound nodes.
		/// </summary>
		internal int ListCount
		{
			get
			{
				// The raw count does not trigger a repopulation, so it can be used from within
				// binding code.
				return this.List.Count;
			}
		}

		#endregion // ListCount

        #region Dispose
		/// <summary>
		/// Performs object cleanup before the object is reclaimed by garbage collection.
		/// </summary>
		protected override void OnDispose() 
		{
			// Binding is reset in all descendants before disposal, so no ListChanged handlers stay
			// hooked.
			this.ResetBindingManager( true );
			this.ResetDataList( true );
			
			base.OnDispose();
		}
		#endregion // Dispose
		
		#region VerifyNodesCollection

		internal void VerifyNodesCollection( )
		{
			this.VerifyBoundNodes( );
			this.VerifyColumnSortVersion( );

		}

		#endregion // VerifyNodesCollection

        #region GetNodeWithoutVerification

        internal UltraTreeNode GetNodeWithoutVerification(int index)
        {
            return (UltraTreeNode)this.List[index];
        }

        #endregion // GetNodeWithoutVerification
	}

	#endregion // TreeNodesCollection Class   

}// namespace Infragistics.Win.UltraWinTree
