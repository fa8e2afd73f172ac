using System;
using System.ComponentModel;
using System.Windows.Forms;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Wraps a Data BindingManagerBase object to attach additional properties and event handlers.
	/// </summary>
	internal class BindingInfo : Infragistics.Shared.DisposableObject
	{
		private string parentBandName;
		private string bandName;
		private BindingManagerBase bindingManager = null;
		private BindingInfo parentBindingInfo = null;
		private UltraTree treeControl = null;

		// This property is used only for the root BindingInfo objects.
		// This is the unfiltered list of nodes that are bound to the primary binding manager.
		private TreeNodesCollection boundRootNodesCollection = null;

		// The following is used only in the design environment.
		private PropertyDescriptorInfo propertyDescriptorInfo = null;

		/// <summary>
		/// Guards against re-entry when setting ActiveNode moves the binding position again.
		/// </summary>
		private bool inPositionChanged = false;

		public BindingInfo( UltraTree treeControl, BindingManagerBase bindingManager, BindingInfo parentBindingInfo, string parentBandName, string bandName )
		{
			if ( parentBindingInfo == null )
				throw new ArgumentNullException( "parentBindingInfo" );
			this.Initialize( treeControl, bindingManager, parentBindingInfo, parentBandName, null, bandName );
		}

		public BindingInfo( UltraTree treeControl, BindingManagerBase bindingManager, TreeNodesCollection boundRootNodesCollection, string bandName )
		{
			if ( boundRootNodesCollection == null )
				throw new ArgumentNullException( "boundRootNodesCollection" );
			this.Initialize( treeControl, bindingManager, null, null, boundRootNodesCollection, bandName );
		}

		public string BandName { get { return this.bandName; } }
		public BindingManagerBase BindingManager	{ get { return this.bindingManager; } }
		public BindingInfo ParentBindingInfo		{ get { return this.parentBindingInfo; } }

		public UltraTree TreeControl				{ get { return this.treeControl; } }

		/// <summary>
		/// Walks up to the root to find the parent's active node, then takes the node at this
		/// manager's Position. It passes through the band node when the parent's children are
		/// grouped by band.
		/// </summary>
		public UltraTreeNode GetActiveNode( string childBandName )
		{
			UltraTreeNode node;
			if ( this.boundRootNodesCollection != null )
			{
				node = this.boundRootNodesCollection.GetNodeFromListIndex(
					this.bindingManager.Position );
				return node;
			}

			UltraTreeNode parentNode = this.ParentBindingInfo.GetActiveNode( this.parentBandName );
			if ( parentNode == null )
				return null;

			TreeNodesCollection nodes = parentNode.Nodes;
			if ( nodes.IsBandNodesCollection )
			{
				UltraTreeNode bandNode = nodes.GetChildBandNode( childBandName );
				if ( bandNode == null )
					return null;

				nodes = bandNode.Nodes;
			}
 
			return nodes.GetNodeFromListIndex( this.bindingManager.Position );
		}

		/// <summary>
		/// An empty band name matches the first column set whose key is null or empty. Any other
		/// name is looked up by key.
		/// </summary>
		private UltraTreeColumnSet FindColumnSet()
		{
			ColumnSetsCollection columnSets = this.TreeControl.ColumnSettings.ColumnSets;

			bool bandNameNullOrEmpty = ( this.bandName == null || this.bandName.Length == 0 );

			// Dependant upon whether we're trying to find a root column set
			// or just a band column set, we need to do different things
			//
			if ( bandNameNullOrEmpty )
			{
				for ( int i = 0, count = columnSets.Count; i < count; i++ )
				{
					UltraTreeColumnSet columnSet = columnSets[i];

					// For a root column set, just look for one whose key is null or Empty string
					//
					if ( columnSet.Key == null || columnSet.Key.Length == 0 )
						return columnSet;
				}
			}
			else
			{
				int index = columnSets.IndexOf( this.bandName );
				if ( index >= 0 )
					return columnSets[ index ];
			}

			return null;
		}

		/// <summary>
		/// Returns the nodes collection that is bound to the root binding manager
		/// </summary>
		/// <returns>The nodes collection that is bound to the root binding manager</returns>
		internal TreeNodesCollection GetBoundRootNodesCollection()
		{
			// Optimized, since most of the time the root will be the
			// bindinginfo object with the boundRootNodesCollection
			// NOTE: This really only loops if the root nodes are in
			// the Nodes collection of a non-bound node.
			if ( this.boundRootNodesCollection != null )
				return this.boundRootNodesCollection;

			return this.parentBindingInfo.GetBoundRootNodesCollection();
		}

        private void Initialize( UltraTree treeControl, BindingManagerBase bindingManager, BindingInfo parentBindingInfo, string parentBandName, TreeNodesCollection boundRootNodesCollection, string bandName )
		{
			if ( treeControl == null )
				throw new ArgumentNullException( "treeControl" );

			if ( bindingManager == null )
				throw new ArgumentNullException( "bindingManager" );

			this.bandName = bandName;
			this.treeControl = treeControl;
			this.bindingManager = bindingManager;
      
			// The casts below assume the binding manager is a CurrencyManager, otherwise they
			// throw. OnDispose repeats the same casts to unhook the handlers.
			this.bindingManager.PositionChanged += new EventHandler(this.bindingManager_PositionChanged);
			((CurrencyManager)this.bindingManager).ItemChanged += new ItemChangedEventHandler(this.bindingManager_ItemChanged);

			// Added support to auto generate columns based on 
			// changes in the underlying bound objects' property descriptors
			//
			if ( ((CurrencyManager)this.bindingManager).List is IBindingList &&
					 this.treeControl.IsDesignMode )
			{
                //Created method so it can be called in more than one place
				this.InitializePropertyDescriptorInfo();
      
				( (IBindingList)((CurrencyManager)this.bindingManager).List ).ListChanged += 
					new ListChangedEventHandler( dataList_ListChanged );
			}

			// NOTE: If parentBindingInfo is null, then boundRootNodesCollection must NOT be null.
			this.parentBandName = parentBandName;
			this.parentBindingInfo = parentBindingInfo;
			this.boundRootNodesCollection = boundRootNodesCollection;
		}

        //Created method so it can be called in more than one place
        private void InitializePropertyDescriptorInfo()
		{
			// Added support to auto generate columns based on changes
			// in the underlying bound objects' property descriptors
			//
			System.ComponentModel.PropertyDescriptorCollection propDescCollection = this.bindingManager.GetItemProperties();

			// Added support to auto generate columns based on changes
			// in the underlying bound objects' property descriptors
			// we use the property descriptor manager to store propertydescriptorinfo objects
			//
			this.propertyDescriptorInfo = this.treeControl.PropertyDescriptorManager.GetPropDescWrapper( propDescCollection );
    }

		private void bindingManager_PositionChanged( object sender, EventArgs e )
		{
			// Syncs from the binding position only when synchronization is on, the tree is not
			// itself setting the position, and the tree is not in design mode.
			if ( this.TreeControl.SynchronizeCurrencyManager && 
				!this.inPositionChanged &&
					!treeControl.inSetBindingManagerPosition &&
					!this.treeControl.IsDesignMode )
			{
				try
				{
					this.inPositionChanged = true;
					this.TreeControl.ActiveNode = this.GetActiveNode( this.bandName );
				}
				finally
				{
					this.inPositionChanged = false;
				}
			}
		}

		private void bindingManager_ItemChanged(object sender, ItemChangedEventArgs e)
		{
			// Only the root BindingInfo marks bound nodes dirty. Band-level infos ignore
			// ItemChanged.
			if ( this.boundRootNodesCollection != null )
			{
				boundRootNodesCollection.SetBoundNodesDirty(true, true);
				this.treeControl.UIElement.DirtyChildElements();
			}
		}

		private void dataList_ListChanged( object sender, ListChangedEventArgs e )
		{
			// Added support to auto generate columns based on 
			// changes in the underlying bound objects' property descriptors
			//
			switch ( e.ListChangedType )
			{
				case ListChangedType.PropertyDescriptorAdded:
					this.dataList_PropertyDescriptorAdded( e );
					break;
				case ListChangedType.PropertyDescriptorChanged:
					this.dataList_PropertyDescriptorChanged( e );
					break;
				case ListChangedType.PropertyDescriptorDeleted:
					this.dataList_PropertyDescriptorDeleted( e );
					break;
				default:
					break;
			}
		}

		// Added support to auto generate columns based on 
		// changes in the underlying bound objects' property descriptors
		//
		internal void dataList_PropertyDescriptorAdded( ListChangedEventArgs e )
		{
			if ( this.TreeControl.ColumnSettings != null && TreeControl.ColumnSettings.AutoGenerateColumnSets )
			{
				UltraTreeColumnSet relevantColumnSet = this.FindColumnSet();

				if ( relevantColumnSet != null )
				{
					PropertyDescriptorInfo oldPropDesc = this.propertyDescriptorInfo;

                //created new method 
					this.InitializePropertyDescriptorInfo();

					PropertyDescriptorInfo newPropDesc = this.propertyDescriptorInfo;

					// Argument order matters here: new compared with old yields the added
					// descriptors, while the delete handler passes old then new.
					PropertyDescriptor[] addedPropDescriptors = PropertyDescriptorInfo.FindDifferentPropertyDescriptors( newPropDesc, oldPropDesc );
					if ( addedPropDescriptors != null )
					{
						foreach( PropertyDescriptor pDesc in addedPropDescriptors )
						{
							// Columns that already exist, including user-created ones, are not
							// replaced.
							if ( !relevantColumnSet.Columns.Exists( pDesc.Name ) )
							{
								UltraTreeNodeColumn column = TreeUtils.GenerateColumn( pDesc );
								relevantColumnSet.Columns.Add( column );
							}
						}
					}
				}
			}
		}

		private void dataList_PropertyDescriptorChanged( ListChangedEventArgs e )
		{
			if ( this.TreeControl.ColumnSettings != null && TreeControl.ColumnSettings.AutoGenerateColumnSets )
			{
				UltraTreeColumnSet relevantColumnSet = this.FindColumnSet();

				if ( relevantColumnSet != null )
				{
					PropertyDescriptorInfo oldPropDesc = this.propertyDescriptorInfo;

					// we first handle the pd's that have had their names changed.
					// This is slightly complicated because we don't actually know
					// which pd's have had their names changed. So we have to
					// compile a list of pd's that are now in the property descriptor info object
					// but whose name is different from the original name
					//
					if ( oldPropDesc != null )
					{
						foreach ( PropertyDescriptor pd in oldPropDesc.PropertyDescriptorCollection )
						{
							// Does it's name now differ from the original?
							string originalName = (string)oldPropDesc.OriginalPropNames[ pd ];
							if ( pd.Name != originalName )
							{
								// yes? then it's name must have been changed.
								// Is the column pointing to this pd still there?
								int index = relevantColumnSet.Columns.IndexOf( originalName );
								if ( index >= 0 )
								{
									// yes? Then update its properties, b/c the propertydescriptor
									// must still exist somewhere
									// Use the static override of GenerateColumn that
									// takes an existing column and a propertydescriptor
									TreeUtils.GenerateColumn( pd, relevantColumnSet.Columns[ index ] );
								}
							}
						}
					}

                    //created new method 
					this.InitializePropertyDescriptorInfo();
                    
					PropertyDescriptorInfo newPropDesc = this.propertyDescriptorInfo;

					// 
					// we have handled the pd's that have had their names changed.
					// Now we just need to handle the pd's that have not had their names changed
					// 
					PropertyDescriptor[] samePropDescriptors = PropertyDescriptorInfo.FindSamePropertyDescriptors( newPropDesc, oldPropDesc );
					if ( samePropDescriptors != null )
					{
						foreach ( PropertyDescriptor pd in samePropDescriptors )
						{
							// Is the column pointing to this pd still there?
							int index = relevantColumnSet.Columns.IndexOf( pd.Name );
							if ( index >= 0 )
							{
								// yes? Then update its properties, b/c the propertydescriptor
								// must still exist somewhere
								// Use the static override of GenerateColumn that
								// takes an existing column and a propertydescriptor
								TreeUtils.GenerateColumn( pd, relevantColumnSet.Columns[ index ] );
							}
						}
					}
				}
			}
		}

		private void dataList_PropertyDescriptorDeleted( ListChangedEventArgs e )
		{
			if ( this.TreeControl.ColumnSettings != null && TreeControl.ColumnSettings.AutoGenerateColumnSets )
			{
				UltraTreeColumnSet relevantColumnSet = this.FindColumnSet();

				if ( relevantColumnSet != null )
				{
					PropertyDescriptorInfo oldPropDesc = this.propertyDescriptorInfo;

                    //created new method 
					this.InitializePropertyDescriptorInfo();
					PropertyDescriptorInfo newPropDesc = this.propertyDescriptorInfo;

					// Old compared with new gives the removed descriptors, and their columns are
					// removed by name.
					PropertyDescriptor[] deletedPropDescriptors = PropertyDescriptorInfo.FindDifferentPropertyDescriptors( oldPropDesc, newPropDesc );
					if ( deletedPropDescriptors != null )
					{
						foreach( PropertyDescriptor pDesc in deletedPropDescriptors )
						{
							int index = relevantColumnSet.Columns.IndexOf( pDesc.Name );
							if ( index >= 0 )
							{
								UltraTreeNodeColumn column = relevantColumnSet.Columns[ index ];               
								relevantColumnSet.Columns.Remove( column );
							}
						}
					}
				}
			}
		}

     /// <summary>
     /// Unhooks handlers using the same conditions as Initialize. If IsDesignMode changed in
     /// between, ListChanged would stay attached.
     /// </summary>
     protected override void OnDispose()
     {
		this.bindingManager.PositionChanged -= new EventHandler(this.bindingManager_PositionChanged);
		((CurrencyManager)this.bindingManager).ItemChanged -= new ItemChangedEventHandler(this.bindingManager_ItemChanged);

		 if ( ((CurrencyManager)this.bindingManager).List is IBindingList &&
				  this.treeControl.IsDesignMode )
        {
            ( (IBindingList)((CurrencyManager)this.bindingManager).List ).ListChanged -= 
                new ListChangedEventHandler( dataList_ListChanged );
        }
     }
	}

	internal class BindingInfoManager : Infragistics.Shared.DisposableObject
	{
		/// <summary>
		/// Maps each binding manager to its BindingInfo. Add throws on a duplicate key, and a
		/// lookup of an unknown manager returns null.
		/// </summary>
		System.Collections.Hashtable bindingInfoHash = null;

		public BindingInfoManager() : base()
		{ 
			this.bindingInfoHash = new System.Collections.Hashtable();
		}

		public BindingInfo GetBindingInfo( BindingManagerBase bindingManager )
		{
			return this.bindingInfoHash[ bindingManager ] as BindingInfo;
		}

		public void Add( BindingManagerBase bindingManager, BindingInfo bindingInfo )
		{
			if ( this.bindingInfoHash.ContainsKey( bindingManager ) )
				throw new System.ArgumentException( "bindingManager already exists in this BindingInfoManager" );

			this.bindingInfoHash.Add( bindingManager, bindingInfo );
		}

		protected override void OnDispose()
		{
			this.bindingInfoHash = null;
		}
 
	}
}
