#region Using directives

using System;
using System.Windows.Forms;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.Drawing;
using System.Security.Permissions;
using System.Collections;
using System.Data;
using Infragistics.Win;
using Infragistics.Win.UltraWinTree;
using Infragistics.Shared;
using Infragistics.Win.UltraWinToolTip;
using Infragistics.Win.UltraWinMaskedEdit;
using Infragistics.Win.UltraWinEditors;

#endregion

namespace Infragistics.Win.UltraWinTree
{
	#region UltraTree SubClass

#pragma warning disable 1591

    public partial class UltraTree : UltraControlBase, IUltraLicensedComponent, ISelectionManager, 
                                     ISupportInitialize, IScrollableControl, ISilentTextBoxOwner,
                                     IImageListProvider, Infragistics.Win.UltraWinTree.Design.ITreeDesignInfo
	{
        #region Private class variables

        private static readonly object EVENT_AFTERACTIVATE					= new object();
		private static readonly object EVENT_AFTERCHECK						= new object();
        private static readonly object EVENT_AFTERCOLLAPSE					= new object();
        private static readonly object EVENT_AFTEREXPAND					= new object();
        private static readonly object EVENT_AFTERLABELEDIT					= new object();
        private static readonly object EVENT_AFTERSELECT					= new object();
        
        private static readonly object EVENT_BEFOREACTIVATE					= new object();
		private static readonly object EVENT_AFTERDELETE					= new object();
		private static readonly object EVENT_BEFOREDELETE					= new object();
        private static readonly object EVENT_BEFORECHECK					= new object();
        private static readonly object EVENT_BEFORECOLLAPSE					= new object();
        private static readonly object EVENT_BEFORELABELEDIT				= new object();
        private static readonly object EVENT_BEFOREEXPAND					= new object();
        private static readonly object EVENT_BEFORESELECT					= new object();
		private static readonly object EVENT_SELECTIONDRAGSTART				= new object();

		private static readonly object EVENT_VALIDATELABELEDIT				= new object();

		// Scrolling
		//
		private static readonly object EVENT_SCROLL							= new object();

		// Cut / copy / paste
		private static readonly object EVENT_BEFORECUT						= new object();
		private static readonly object EVENT_BEFORECOPY						= new object();
		private static readonly object EVENT_BEFOREPASTE					= new object();
		private static readonly object EVENT_AFTERCUT						= new object();
		private static readonly object EVENT_AFTERCOPY						= new object();
		private static readonly object EVENT_AFTERPASTE						= new object();
		private static readonly object EVENT_PASTEERROR						= new object();

		// Control events.
		//
		private static readonly object EVENT_AFTERNODELAYOUTITEMRESIZE		= new object();
		private static readonly object EVENT_AFTERSORTCHANGE					= new object();
		private static readonly object EVENT_BEFORENODELAYOUTITEMRESIZE		= new object();
		private static readonly object EVENT_BEFORESORTCHANGE				= new object();
		private static readonly object EVENT_INITIALIZEDATANODE				= new object();
		private static readonly object EVENT_BEFORENODESCOLLECTIONPOPULATED	= new object();
		private static readonly object EVENT_AFTERNODESCOLLECTIONPOPULATED	= new object();
		private static readonly object EVENT_COLUMNSETGENERATED				= new object();
		private static readonly object EVENT_BEFOREDATASOURCECHANGED		= new object();
		private static readonly object EVENT_BEFORECOLUMNMOVED				= new object();
		private static readonly object EVENT_AFTERCOLUMNMOVED				= new object();

		private static readonly object EVENT_BEFORENODELAYOUTITEMSPANRESIZE	= new object();
		private static readonly object EVENT_AFTERNODELAYOUTITEMSPANRESIZE	= new object();

		// Cell-related events.
		//
		private static readonly object EVENT_BEFORECELLACTIVATE				= new object();
		private static readonly object EVENT_BEFORECELLDEACTIVATE			= new object();
		private static readonly object EVENT_AFTERCELLACTIVATE				= new object();

		private static readonly object EVENT_BEFORECELLENTEREDITMODE		= new object();
		private static readonly object EVENT_BEFORECELLEXITEDITMODE			= new object();
		private static readonly object EVENT_AFTERCELLENTEREDITMODE			= new object();
		private static readonly object EVENT_AFTERCELLEXITEDITMODE			= new object();

		private static readonly object EVENT_CELLVALUECHANGED				= new object();

		private static readonly object EVENT_DATAERROR						= new object();
		private static readonly object EVENT_CELLVALIDATIONERROR			= new object();

		private static readonly object EVENT_BEFORENODECANCELUPDATE			= new object();
		private static readonly object EVENT_AFTERNODECANCELUPDATE			= new object();
		private static readonly object EVENT_BEFORENODEUPDATE				= new object();
		private static readonly object EVENT_AFTERNODEUPDATE				= new object();

        private static int nextHandle = 0;

		internal static object dummyListObject = new object();

        #endregion // Private class variables

		internal System.Windows.Forms.Cursor SpanResizeCursorVert
		{
			get
			{
				// The cursor is loaded from the embedded resource once and cached for later calls.
				if (null == this.spanResizeCursorVert)
				{
					System.IO.Stream stream = typeof(UltraTree).Module.Assembly.GetManifestResourceStream(typeof(UltraTree), "SpanResizeVert.cur");

					this.spanResizeCursorVert = new System.Windows.Forms.Cursor(stream);

        			// The stream is closed only after the Cursor constructor has read it.
        			stream.Close();
				}

				// If no cursor was cached, the standard north-south sizing cursor is returned
				// instead.
				if (this.spanResizeCursorVert == null)
				{
					return System.Windows.Forms.Cursors.SizeNS;
				}
				else
				{
					return this.spanResizeCursorVert;
				}
			}
		}

		// Returns the drag scrolling timer interval for the specified delta
		// which is the distance from the top or bottom of the tree (in pixels)
		//
		private static int GetDragScrollTimerIntervalHorz( int delta )
		{

			// The interval falls exponentially with distance, from maxInterval at delta 0 down to
			// minInterval when |delta| reaches 40% of the primary screen's working width. With a
			// 1000-pixel working area, maxDelta is 400, and a delta of 200 gives maxInterval /
			// sqrt(maxInterval / 5).
			int maxInterval = UltraTree.HORIZONTAL_SCROLL_TIMER_MAX_INTERVAL;
			int minInterval = 5;

			// use 40% of the screen
			//
			double maxDelta = System.Windows.Forms.Screen.PrimaryScreen.WorkingArea.Width * .4f;

			// logRatio is chosen so that e raised to logRatio equals maxInterval / minInterval.
			// That makes the interval exactly minInterval at normalDelta 1.
			double logRatio = Math.Log( maxInterval / (double)minInterval );
			double normalDelta = (double)delta / maxDelta;

			// Abs lets a negative delta, such as dragging past the top or left edge, scroll at the
			// same rate as a positive one.
			normalDelta = Math.Abs( normalDelta * logRatio );

			int interval = (int)(maxInterval / Math.Pow( Math.E, normalDelta ));

			// Beyond maxDelta the result keeps shrinking below minInterval, so it is clamped to at
			// least 1 millisecond.
			if (interval < 1)
				interval = 1;

			return interval;
		}

		#region OnToggleControlKey

		/// <summary>
		/// Called when the the left Control key is pressed and released
		/// </summary>
		private void OnToggleControlKey()
		{
			// if the tree has the focus, re-position the mouse cursor to the 
			// same location in order to get a new mouse message and make the cursor 
			// change if we're over an adjustable element.
			//
			if ( this.ContainsFocus && this.IsHandleCreated )
			{
				UltraTreeUIElement ti = this.UIElement;

				if ( ti != null )
				{
					System.Drawing.Point point = this.PointToClient( System.Windows.Forms.Control.MousePosition );

					// The reposition is done only when the mouse is over an adjustable element,
					// since only those change cursor with the Control key.
					AdjustableUIElement adj = ti.AdjustableElementFromPoint( point ) as AdjustableUIElement;

					if ( adj != null )
					{
						System.Security.Permissions.UIPermission perm = new System.Security.Permissions.UIPermission( System.Security.Permissions.UIPermissionWindow.AllWindows );

						// The assert and the reposition are each wrapped separately. A failed
						// assert still lets the reposition be tried, and any failure is ignored
						// because the cursor refresh is only cosmetic.
						try
						{
							perm.Assert();
						}
						catch (Exception)
						{
						}

						try
						{
							System.Windows.Forms.Cursor.Position = System.Windows.Forms.Cursor.Position;
						}
						catch (Exception)
						{
						}
					}
				}
			}				
		}

		#endregion // OnToggleControlKey

		#region SetDataBinding

		/// <summary>
		/// Called to resolve the data source and data member specified for the tree object
		/// </summary>
		/// <param name="dataSource"></param>
		/// <param name="dataMember"></param>
		public void SetDataBinding  (
			object dataSource,
			string dataMember
			)
		{
			this.SetDataBindingHelper( dataSource, dataMember, false);	
		}

		#endregion //SetDataBinding	

		#region InternalDesignerChangeNotificationsDisabled
		/// <summary>
		/// This acts as a nesting counter. Each true must be matched by a false, and the base flag
		/// stays set while any caller still holds it. The getter reports the base flag, not the
		/// counter.
		/// </summary>
		internal bool InternalDesignerChangeNotificationsDisabled
		{
			get
			{
				return base.DesignerChangeNotificationsDisabled;
			}
			
			set
			{
				if( value )
					internalDesignerChangeNotificationsDisabled++;
				else
					internalDesignerChangeNotificationsDisabled--;

				// Only update the real DesignerChangeNotificationsDisabled
				// if it needs to change
				//
				base.DesignerChangeNotificationsDisabled = 
					0 != internalDesignerChangeNotificationsDisabled;
			}
		}
		#endregion InternalDesignerChangeNotificationsDisabled

		#region Bound Root Descendant Count
		/// <summary>
		/// The count is never negative. A smaller value is clamped to 0, for example 1 minus 3
		/// gives 0.
		/// </summary>
		internal int BoundRootDescendantCount
		{
			get { return this.boundRootDescendantCount; }
			set 
			{
				// Just compare a little quicker and exit if the count is equal.
				//
				if (this.boundRootDescendantCount == value)
					return;

				// The clamp to 0 returns before the zero check below, so a drop into the negative
				// range does not bump the metrics version.
				if ( value < 0 )
				{
					this.boundRootDescendantCount = 0;
					return;
				}

				// If the value is changing to 0 or from 0, bump the
				// metrics version, This will resize the column
				// widths, which is necessary when the bound structure
				// is introduced or removed.
				//
				if (value == 0 || boundRootDescendantCount == 0)
					this.BumpMetricsVersion();

				this.boundRootDescendantCount	= value;
			}
		}

		/// <summary>
		/// Decrements the bound root descendant count
		/// </summary>
		internal void DecrementBoundRootDescendantCount()
		{
			this.DecrementBoundRootDescendantCount(1);
		}

		/// <summary>
		/// Decrements the bound root descendant count by the specified number
		/// </summary>
		/// <param name="count"></param>
		internal void DecrementBoundRootDescendantCount(int count)
		{
			// A zero count returns early, which avoids a pointless property set.
			if (count == 0)
				return;

			this.BoundRootDescendantCount -= count;
		}

		/// <summary>
		/// Increments the bound root descendant count
		/// </summary>
		internal void IncrementBoundRootDescendantCount()
		{
			this.BoundRootDescendantCount++;
		}
		#endregion Bound Root Descendant Count

		#region ColumnStructureVersion
		/// <summary>
		/// Gets the column structure version
		/// </summary>
		/// <remarks>
		/// <p class="body">This value is exposed internally so we can pick up structure
		/// changes that won't change the column set count property.</p>
		/// </remarks>
		internal int ColumnStructureVersion
		{
			get { return this.columnStructureVersion; }
		}

		/// <summary>
		/// Bumps the column structure version
		/// </summary>
		private void BumpColumnStructureVersion()
		{
			// The version wraps from int.MaxValue back to 0 instead of overflowing. Consumers
			// should only test it for inequality, never ordering.
			if (this.columnStructureVersion == int.MaxValue)
				this.columnStructureVersion = 0;
			else
				this.columnStructureVersion++;
		}
		#endregion ColumnStructureVersion

		#region PropertyDescriptorManager
		
		/// <summary>
		/// Gets the property descriptor manager
		/// </summary>
		internal PropertyDescriptorManager PropertyDescriptorManager
		{
			get
			{
				// The manager is created lazily on first access. After
				// ResetPropertyDescriptorManager, the next access builds a fresh one.
				if (this.propertyDescriptorManager == null)
					this.propertyDescriptorManager = new PropertyDescriptorManager();

				return this.propertyDescriptorManager;
			}
		}

		/// <summary>
		/// Resets the property descriptor manager
		/// </summary>
		/// <remarks>
		/// <p class="body">This method can be used to clear the PD manager if it
		/// has become disconnected from the underlying managers that it is based on.
		/// For example, this will be the case after a property change on a control
		/// results in a re-association to a new cm/bm.</p>
		/// </remarks>
		internal void ResetPropertyDescriptorManager()
		{
			// The old manager is disposed before its reference is dropped. Calling reset with no
			// manager is a no-op.
			if (this.propertyDescriptorManager != null)
			{
				this.propertyDescriptorManager.Dispose();
				this.propertyDescriptorManager = null;
			}
		}
		#endregion PropertyDescriptorManager

		#region SetDataBindingHelper

		private void SetDataBindingHelper  (
			object dataSource,
			string dataMember,
			bool forceUpdate
			)
		{
			this.Nodes.SetDataBindingHelper( dataSource, dataMember, forceUpdate );
		}

		#endregion //SetDataBindingHelper

		#region ShowBandNodes
		internal ShowBandNodes ShowBandNodes
		{
			get
			{
				return this.ColumnSettings.ShowBandNodes;
			}
		}
		#endregion //ShowBandNodes

		#region HookDesignerHostLoaded

		/// <summary>
		/// This runs only in design mode with a designer host. An open transaction takes precedence
		/// over loading, so only one of the two handlers is hooked.
		/// </summary>
		private void HookDesignerHostLoaded()
		{
			if ( !this.DesignMode )
				return;

			IDesignerHost host = this.GetService( typeof( IDesignerHost) ) as IDesignerHost;

			if ( host == null )
				return;

			// While a transaction is open, reloading waits for it to close, so data is not pulled
			// mid-transaction.
			if ( host.InTransaction )
			{
				host.TransactionClosing += new DesignerTransactionCloseEventHandler(OnDesignerTransactionClosing );
				return;
			}
			
			if ( host.Loading )
				host.LoadComplete += new EventHandler( OnDesignerHostLoadComplete );

		}

		#endregion //HookDesignerHostLoaded

		#region OnDesignerTransactionClosing

		/// <summary>
		/// The handler removes itself after running once, so data is reloaded only for the first
		/// transaction that closes after hooking.
		/// </summary>
		private void OnDesignerTransactionClosing(object sender, DesignerTransactionCloseEventArgs e)
		{
			DesignTimeDataSourceInitialization();

			IDesignerHost host = this.GetService( typeof( IDesignerHost) ) as IDesignerHost;

			if ( host != null)
				host.TransactionClosing -= new DesignerTransactionCloseEventHandler(OnDesignerTransactionClosing );
		}

		#endregion //OnDesignerTransactionClosing	
	
		#region DesignTimeDataSourceInitialization

		// Set the data binding again so that data is re-pulled from the store
		// at design time.
		private void DesignTimeDataSourceInitialization()
		{
			// The flag suppresses property-change notifications while the binding is forced to
			// rebuild. The finally block always clears it, even if binding throws.
			preventPropChangeNotification = true;
			try 
			{
				SetDataBindingHelper ( this.DataSource, this.DataMember, true );
				// The count is reset to 0 or 1 according to whether a data source exists, because
				// the forced rebind rebuilds the bound root.
				this.BoundRootDescendantCount = this.DataSource == null ? 0 : 1;
			}
			finally
			{
				preventPropChangeNotification = false;
			}
		}

		#endregion //DesignTimeDataSourceInitialization	
	
		#region OnDesignerHostLoadComplete

		/// <summary>
		/// As with the transaction handler, this runs once and then unhooks itself from
		/// LoadComplete.
		/// </summary>
		private void OnDesignerHostLoadComplete(object sender, EventArgs e)
		{
			DesignTimeDataSourceInitialization();
			
			IDesignerHost host = this.GetService( typeof( IDesignerHost) ) as IDesignerHost;

			if ( host != null)
				host.LoadComplete -= new EventHandler( OnDesignerHostLoadComplete );
		}

		#endregion //OnDesignerHostLoadComplete	
	
		#region EnsureTreeColumnSetsGenerated
		internal void EnsureTreeColumnSetsGenerated()
		{
			// Column sets are walked only when auto-generation is on and the control is in design
			// mode.
			if (!this.ColumnSettings.AutoGenerateColumnSets)
				return;

			if (!this.IsDesignMode)
				return;

			ArrayList processedColumnsets = new ArrayList();
			this.EnsureTreeColumnSetsGeneratedHelper( this.Nodes, processedColumnsets );
		}

		private void EnsureTreeColumnSetsGeneratedHelper( 
			TreeNodesCollection nodes, 
			ArrayList processedColumnsets )
		{
			NodeEnumerator nodesEnum = nodes.GetEnumerator();

			while ( nodesEnum.MoveNext() )
			{
				UltraTreeNode node = nodesEnum.Current;

				// The walk recurses into a node's children only when that node's resolved column
				// set is not already in processedColumnsets.
				if ( !processedColumnsets.Contains( node.DataColumnSetResolved ) )
				{
					this.EnsureTreeColumnSetsGeneratedHelper( node.Nodes, processedColumnsets );
				}
			}
		}
		#endregion //EnsureTreeColumnSetsGenerated	

		#region OnCreateControl

		/// <summary>
		/// Handles when the handle is first created for the control
		/// </summary>
		protected override void OnCreateControl()
		{
			// The base call comes first. The data binding is then forced to refresh, so data is
			// loaded once the handle exists.
			base.OnCreateControl ();
			
			// fill up any data.
			this.SetDataBindingHelper( this.DataSource, this.DataMember, true );

			this.BoundRootDescendantCount = this.DataSource == null ? 0 : 1;
		}

		#endregion //OnCreateControl

		#region OnVisibleChanged

		/// <summary>
		/// Called when the value of the Visible property has been changed.
		/// </summary>
		protected override void OnVisibleChanged(EventArgs e)
		{
			// Child elements are dirtied when the control becomes visible, so the layout is
			// rebuilt before the next paint.
			if ( this.Visible && this.UIElement != null )
			{
				this.UIElement.DirtyChildElements();
			}

			base.OnVisibleChanged (e);
		}

		#endregion OnVisibleChanged

		#region ITreeDesignInfo Members
		bool Infragistics.Win.UltraWinTree.Design.ITreeDesignInfo.ForceSpanResizeMode
		{
			get { return this.forceSpanResizeMode; }
			set	{ this.forceSpanResizeMode = value; }
		}
		bool Infragistics.Win.UltraWinTree.Design.ITreeDesignInfo.PreventColumnOverlap
		{
			get { return this.preventColumnOverlap; }
			set	{ this.preventColumnOverlap = value; }
		}
		event System.EventHandler Infragistics.Win.UltraWinTree.Design.ITreeDesignInfo.BeforeDataSourceChanged
		{
			add { this.Events.AddHandler(EVENT_BEFOREDATASOURCECHANGED, value); }
			remove { this.Events.RemoveHandler(EVENT_BEFOREDATASOURCECHANGED, value); }
		}
		#endregion //ITreeDesignInfo Members

		#region ActiveCell

		/// <summary>
		/// Gets or sets the active cell.
		/// </summary>
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
		[Browsable(false)]
		public UltraTreeNodeCell ActiveCell
		{
			get
			{
				UltraTreeNode activeNode = this.ActiveNode;

				if ( activeNode != null && this.activeCellColumn != null )
					return activeNode.Cells[ this.activeCellColumn ];

				return null;
			}
			set
			{
				if ( value != null )
					this.SetActiveCellHelper( value.Node, value.Column );
				else
					this.SetActiveCellHelper( null, null );
			}
		}

		#endregion //ActiveCell

		#region SetActiveCellHelper

		internal bool SetActiveCellHelper( UltraTreeNode newActiveNode, UltraTreeNodeColumn newActiveCellColumn )
		{
			// wasUpdating records whether the caller had already begun an update. Only the
			// outermost call ends the update and refreshes in the finally block.
			bool wasUpdating = this.IsUpdating;
			bool changed = false;

			try
			{
				this.BeginUpdate();

				// nothing to do when there is no active cell and none is requested
				//
				if ( this.activeCellColumn == null && ( newActiveNode == null || newActiveCellColumn == null ) )
					return true;

				if ( this.IsActiveCell( newActiveNode, newActiveCellColumn ) )
					return true;

				// A column that refuses activation for the target node fails before the current
				// cell is touched. The old cell stays active.
				if ( newActiveCellColumn != null && !newActiveCellColumn.SettingsResolved.CanActivateCell( newActiveNode ) )
					return false;

				UltraTreeNode oldActiveNode = this.ActiveNode;

				// deactivate the current cell
				//
				if ( oldActiveNode != null && this.activeCellColumn != null )
				{
					// Edit mode must end successfully before deactivation. If the edit cannot end,
					// for example because validation fails, the whole change is abandoned.
					if ( this.IsCellInEditMode )
					{
						if ( !oldActiveNode.EndCellEdit( false ) )
							return false;
					}

					BeforeCellDeactivateEventArgs deactivateArgs = new BeforeCellDeactivateEventArgs( oldActiveNode, this.activeCellColumn );
					this.FireEvent( TreeEventIds.BeforeCellDeactivate, deactivateArgs );

					// Cancelling BeforeCellDeactivate leaves both the active node and the active
					// cell unchanged.
					if ( deactivateArgs.Cancel )
						return false;

					changed = true;
					// The commit runs before activeCellColumn is cleared, so CommitCellValue can
					// still see the column being left.
					this.OnCommitCellValue( CellValueCommittedEventType.CellDeactivated );
					this.activeCellColumn = null;
				}

				// activate the new node
				//
				if ( oldActiveNode != newActiveNode && newActiveNode != null )
				{
					changed = true;
					// Setting ActiveNode can raise events whose handlers dispose the node or
					// redirect activation. The two checks below stop activation in either case.
					this.ActiveNode = newActiveNode;

					if ( newActiveNode.Disposed )
						return false;

					if ( newActiveNode != this.ActiveNode )
						return false;

					// The newly active node is also selected unless its selection type is None.
					if ( newActiveNode.SelectionTypeResolved != SelectType.None )
						this.InternalSelectItem( newActiveNode, true, true );
				}

				// activate the new cell
				//
				if ( newActiveNode != null && newActiveCellColumn != null && newActiveNode == this.ActiveNode )
				{
					UltraTreeNodeColumn displayColumn = this.ActiveNode.GetDisplayColumnFromDataColumn( newActiveCellColumn );

					// Every data column that gets activated must map to a display column on the
					// node. Otherwise an exception is thrown rather than leaving a cell that
					// cannot be shown.
					if ( displayColumn == null )
						throw new Exception( Infragistics.Shared.SR.GetString( "UltraTree_Exception_ActiveCellColumnHasNoDisplayColumn" ) );

					BeforeCellActivateEventArgs activateArgs = new BeforeCellActivateEventArgs( newActiveNode, newActiveCellColumn );
					this.FireEvent( TreeEventIds.BeforeCellActivate, activateArgs );

					// A cancelled BeforeCellActivate still leaves the new node active, and the
					// method still returns true.
					if ( !activateArgs.Cancel )
					{
						changed = true;
						this.activeCellColumn = newActiveCellColumn;

						newActiveNode.BringColumnIntoViewHelper( displayColumn, LayoutItemType.Cell );

						this.FireEvent( TreeEventIds.AfterCellActivate, new EventArgs() );

						if ( this.ContainsFocus && this.ActiveCell != null )
						{
							int childId = this.VisibleNodesArray.Count;

							if ( childId >= 0 )
								this.AccessibilityNotifyClientsInternal( AccessibleEvents.Focus, childId );
						}
					}
				}

				// Property-change notification and the element dirtying happen once, after all
				// steps, and only if something changed.
				if ( changed )
				{
					this.NotifyPropChange( PropertyIds.ActiveCell );

					if ( this.UIElement != null )
						this.UIElement.DirtyChildElements( true );
				}

				return true;
			}
			finally
			{
				// The update ends even on early returns or exceptions. The refresh happens only
				// when changes were made at the outermost level.
				if ( !wasUpdating )
				{
					this.EndUpdate( false );

					if ( changed )
						this.Refresh();
				}
			}
		}

		#endregion //SetActiveCellHelper

		#region Active cell state

		internal bool IsCellInEditMode
		{
			get
			{
				// A cell is in edit mode only if there is an active cell and its embeddable
				// element reports IsInEditMode. A cell with no element counts as not editing.
				if ( this.HasActiveCell )
				{
					UltraTreeNode activeNode = this.ActiveNode;
					EmbeddableUIElementBase element = activeNode.GetCellEmbeddableElement( this.ActiveCellColumn );

					if ( element != null && element.IsInEditMode )
						return true;
				}

				return false;
			}
		}

		internal bool HasActiveCell
		{
			get { return this.activeCellColumn != null; }
		}

		internal UltraTreeNodeColumn ActiveCellColumn
		{
			get { return this.activeCellColumn; }
		}

		internal UltraTreeNodeColumn ActiveCellDisplayColumn
		{
			get
			{
				// This assumes ActiveNode is non-null whenever activeCellColumn is set.
				if ( this.HasActiveCell )
					return this.ActiveNode.GetDisplayColumnFromDataColumn( this.ActiveCellColumn );

				return null;
			}
		}

		internal bool ActiveCellEditValueChanged
		{
			get { return this.activeCellEditValueChanged; }
			set { this.activeCellEditValueChanged = value; }
		}

		#endregion //Active cell state

		#region UpdateMode

		/// <summary>
		/// Gets or sets when the cell values are committed.
		/// </summary>
		[LocalizedDescription("LD_P_UltraTree_UpdateMode")]
		[LocalizedCategory("LC_Behavior")]
		public UpdateMode UpdateMode
		{
			get { return this.updateMode; }
			set
			{
				if ( value != this.updateMode )
				{
					this.updateMode = value;
					this.NotifyPropChange( PropertyIds.UpdateMode );
				}
			}
		}

		/// <summary>
		/// Returns true if the <see cref="UpdateMode"/> property is set to a non-default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		protected bool ShouldSerializeUpdateMode()
		{
			// OnActiveNodeChangeOrLostFocus is the default, so only other values are serialized.
			return this.updateMode != UpdateMode.OnActiveNodeChangeOrLostFocus;
		}

		/// <summary>
		/// Resets the <see cref="UpdateMode"/> property to its default value.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Advanced)]
		public void ResetUpdateMode()
		{
			this.UpdateMode = UpdateMode.OnActiveNodeChangeOrLostFocus;
		}

		#endregion //UpdateMode

		#region GetFirst/LastActivateableNodeInTree

		internal UltraTreeNode GetFirstActivateableNodeInTree( bool mustDisplayCells )
		{
			ArrayList visibleNodes = this.VisibleNodesArray;
			UltraTreeNode result = null;

			for ( int i = 0; i < visibleNodes.Count; i++ )
			{
				UltraTreeNode node = visibleNodes[i] as UltraTreeNode;

				// A node counts only if it is both enabled and visible. When mustDisplayCells is
				// set, it must also show cells whose editing is not Disabled. If no node
				// qualifies, null is returned.
				if ( node.EnabledResolved && node.VisibleResolved )
				{
					if ( !mustDisplayCells || ( node.DisplaysCells && node.AllowCellEdit != AllowCellEdit.Disabled ) )
					{
						result = node;
						break;
					}
				}
			}

			return result;
		}

		internal UltraTreeNode GetLastActivateableNodeInTree( bool mustDisplayCells )
		{
			ArrayList visibleNodes = this.VisibleNodesArray;
			UltraTreeNode result = null;

			// This mirrors the forward search but scans from the end, returning the last node that
			// qualifies.
			for ( int i = visibleNodes.Count - 1; i >= 0; i-- )
			{
				UltraTreeNode node = visibleNodes[i] as UltraTreeNode;

				if ( node.EnabledResolved && node.VisibleResolved )
				{
					if ( !mustDisplayCells || ( node.DisplaysCells && node.AllowCellEdit != AllowCellEdit.Disabled ) )
					{
						result = node;
						break;
					}
				}
			}

			return result;
		}

		#endregion //GetFirst/LastActivateableNodeInTree

		#region IsActiveCell

		internal bool IsActiveCell( UltraTreeNode node, UltraTreeNodeColumn column )
		{
			// Null on either side never matches, even when there is no active cell.
			return node != null && node == this.ActiveNode && column != null && column == this.activeCellColumn;
		}

		#endregion //IsActiveCell

		#region Internal key handlers

		internal void InternalOnKeyDown( KeyEventArgs e )
		{
			base.OnKeyDown( e );
		}

		internal void InternalOnKeyUp( KeyEventArgs e )
		{
			base.OnKeyUp( e );
		}

		internal void InternalOnKeyPress( KeyPressEventArgs e )
		{
			base.OnKeyPress( e );
		}

		#endregion //Internal key handlers

		#region PerformActionNextCell / PerformActionPreviousCell

		internal bool PerformActionNextCell()
		{
			UltraTreeNode activeNode = this.ActiveNode;

			// An open edit must end first. If it cannot end, navigation stops and the current cell
			// keeps focus.
			if ( activeNode != null && this.IsCellInEditMode && !activeNode.EndCellEdit( false ) )
				return false;

			CellNavigator navigator = new CellNavigator( activeNode );
			LightweightCell nextCell = navigator.NextCell;

			// This returns false when there is no next cell or when activating it is refused.
			return nextCell != null && nextCell.Node.ActivateCell( nextCell.DataColumn );
		}

		internal bool PerformActionPreviousCell()
		{
			UltraTreeNode activeNode = this.ActiveNode;

			if ( activeNode != null && this.IsCellInEditMode && !activeNode.EndCellEdit( false ) )
				return false;

			CellNavigator navigator = new CellNavigator( activeNode );
			LightweightCell previousCell = navigator.PreviousCell;

			return previousCell != null && previousCell.Node.ActivateCell( previousCell.DataColumn );
		}

		#endregion //PerformActionNextCell / PerformActionPreviousCell

		#region OnCommitCellValue

		internal bool OnCommitCellValue( CellValueCommittedEventType eventType )
		{
			try
			{
				UpdateMode mode = this.UpdateMode;
				bool commitNode = false;
				bool commitCell = false;

				// Mapping of event to update mode. A cell deactivation commits only the cell,
				// under OnActiveCellChange and OnActiveCellChangeOrLostFocus. A node deactivation
				// commits the whole node, under OnActiveNodeChange and
				// OnActiveNodeChangeOrLostFocus. LostFocus commits the node or the cell, according
				// to which OrLostFocus mode is set.
				switch ( eventType )
				{
					case CellValueCommittedEventType.CellDeactivated:
						if ( mode == UpdateMode.OnActiveCellChange || mode == UpdateMode.OnActiveCellChangeOrLostFocus )
							commitCell = true;
						break;

					case CellValueCommittedEventType.NodeDeactivated:
						if ( mode == UpdateMode.OnActiveNodeChange || mode == UpdateMode.OnActiveNodeChangeOrLostFocus )
							commitNode = true;
						break;

					case CellValueCommittedEventType.LostFocus:
						if ( mode == UpdateMode.OnActiveNodeChangeOrLostFocus )
							commitNode = true;
						else if ( mode == UpdateMode.OnActiveCellChangeOrLostFocus )
							commitCell = true;
						break;
				}

				// When the mode does not call for a commit, the method reports success without
				// touching the node.
				if ( !commitNode && !commitCell )
					return true;

				UltraTreeNode activeNode = this.ActiveNode;

				if ( activeNode == null )
					return false;

				bool committed = false;

				if ( commitNode )
				{
					committed = activeNode.CommitCellValues();
				}
				else
				{
					UltraTreeNodeColumn column = this.ActiveCellColumn;

					// With no active cell column, nothing is committed and the result is false.
					if ( column != null )
						committed = activeNode.CommitCellValue( column );
				}

				return committed;
			}
			catch
			{
				return false;
			}
		}

		#endregion //OnCommitCellValue

		#region VerifyEditModeExited

		internal bool VerifyEditModeExited()
		{
			if ( !this.IsCellInEditMode )
				return true;

			// This returns the result of ending the edit. A false result means edit mode could not
			// be left.
			return this.ActiveNode.EndCellEdit( false );
		}

		#endregion //VerifyEditModeExited

		#region SetFocus

		internal bool SetFocus()
		{
			// This returns true at once if focus is already inside the control.
			if ( this.ContainsFocus )
				return true;

			try
			{
				// UIPermission is asserted only when this type shares the library's public key. A
				// failed assert or focus attempt yields false instead of throwing.
				if ( DisposableObject.HasSamePublicKey( this.GetType() ) )
				{
					UIPermission perm = new UIPermission( UIPermissionWindow.AllWindows );
					perm.Assert();
				}

				return this.Focus();
			}
			catch
			{
				return false;
			}
		}

		#endregion //SetFocus

		#region Accessibility

		/// <summary>
		/// Creates an accessible object for the specified cell.
		/// </summary>
		/// <param name="cell">The cell for which the accessible object is created.</param>
		/// <returns>The accessible object.</returns>
		protected internal virtual AccessibleObject CreateCellAccessibilityInstance( UltraTreeNodeCell cell )
		{
			return new UltraTreeNodeCell.CellAccessibleObject( cell ).AccessibleObject;
		}

		/// <summary>
		/// Creates an accessible object for the specified column header element.
		/// </summary>
		/// <param name="headerUIElement">The header element for which the accessible object is created.</param>
		/// <returns>The accessible object.</returns>
		protected internal virtual AccessibleObject CreateHeaderAccessibilityInstance( UltraTreeNodeColumnHeaderUIElement headerUIElement )
		{
			return new UltraTreeNodeColumnHeaderUIElement.HeaderAccessibleObject( headerUIElement ).AccessibleObject;
		}

		#endregion //Accessibility

	    #region UltraTreeEditorOwner

		internal partial class UltraTreeEditorOwner : EmbeddableEditorOwnerBase
		{
			#region Private Members

			UltraTree tree;

			#endregion // Private Members

			#region Constructor

			internal UltraTreeEditorOwner( UltraTree tree )
			{
				this.tree = tree;
			}

			#endregion // Constructor

			#region Private

			/// <summary>
			/// The owner context is either a node or a tooltip. For a tooltip, the node whose tip
			/// is being shown is used. Anything else gives null.
			/// </summary>
			private UltraTreeNode GetNode( object ownerContext )
			{
				// the owner context can either be a tree node or a tooltip
				if ( ownerContext is UltraTreeNode )
					return ownerContext as UltraTreeNode;

				if ( ownerContext is ToolTip )
					return this.tree.showingTipForNode;

				return null;
			}

			#endregion // Private

			#region Overrides

			#region DrawAsActive

			/// <summary>
			/// Allows the owner to specify whether the editor should be drawn in an 'active' state.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>Returns <b>True</b> to indicate the editor should be drawn in an 'active' state; otherwise <b>False</b></returns>
			public override  DefaultableBoolean DrawAsActive( object ownerContext )
			{
				// when the owner context is a tree node, compare it to the active node 
				// on the tree and set the value appropriately
				UltraTreeNode node = ownerContext as UltraTreeNode;

				if ( node != null )
				{
					if ( node == this.tree.ActiveNode )
						return DefaultableBoolean.True;

					return DefaultableBoolean.False;
				}

				return base.DrawAsActive( ownerContext );

			}

			#endregion // DrawAsActive

			#region GetControl

			/// <summary>
			/// Returns the control associated with the item.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns></returns>
			public override System.Windows.Forms.Control GetControl( object ownerContext )
			{
				return this.tree;
			}

			#endregion // GetControl

			#region GetValue

			/// <summary>
			/// Returns the value that will be displayed in the editor.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns></returns>
			public override object GetValue( object ownerContext )
			{
				UltraTreeNode node = this.GetNode( ownerContext );

				if ( node != null )
				{
					// Tooltips show the raw Text, while in-tree rendering uses TextToRender.
					if ( ownerContext is ToolTip )
						return node.Text;

					return node.TextToRender;
				}

				return string.Empty;
			}

			#endregion // GetValue

			#region IsEnabled

			/// <summary>
			/// Returns whether the item owned by a particular context is enabled.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>True if the owner should draw the item in an enabled state, false if the owner should draw the item in a disabled state.</returns>
			public override bool IsEnabled( object ownerContext )
			{
				UltraTreeNode node = this.GetNode( ownerContext );

				// A context with no node is treated as enabled.
				return node == null || node.EnabledResolved;
			}

			#endregion // IsEnabled

			#region IsHotTrackingEnabled

			/// <summary>
			/// Returns whether the item owned by a particular context supports hot tracking.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>True if the owner should support hot tracking, false if the owner shouldn't.</returns>
			public override bool IsHotTrackingEnabled ( object ownerContext )
			{
				// Do not allow hot tracking if there is another node that's in edit mode. That way
				// we won't be drawing other nodes getting hot-tracked on when the mouse moves over
				// them.
				//
				UltraTreeNode node = ownerContext as UltraTreeNode;
				if ( node != null )
				{
					// While another node is editing, hot tracking is suppressed on all other
					// nodes, so they do not light up under the mouse during the edit.
					if ( this.tree.ActiveNode != null && this.tree.ActiveNode != node && this.tree.ActiveNode.IsEditing )
						return false;

					return true;
				}

				return false;
			}

			#endregion // IsHotTrackingEnabled

			#region ResolveAppearance

			/// <summary>
			/// Resolves the appearance, if any, of an owner for a particular area within an editor.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <param name="appearance">An uninitialized appearance reference that should be resolved</param>
			/// <param name="requestedProps">The appearance properties to resolve</param>
			/// <param name="area">The area of the editor whose appearance should be resolved</param>
			/// <param name="hotTracking">Indicates whether the editor is being hot tracked</param>
			/// <param name="customArea">For application defined areas, this is the key of the area</param>
			/// <returns>True if the appearance was resolved by the owner.</returns>
			public override bool ResolveAppearance ( object ownerContext, ref AppearanceData appearance, ref AppearancePropFlags requestedProps, EmbeddableEditorArea area, bool hotTracking, string customArea )
			{
				// Only the Default and Text areas are resolved from the node. Other areas, and
				// contexts with no node, fall back to the base implementation.
				if ( area == EmbeddableEditorArea.Default || area == EmbeddableEditorArea.Text )
				{
					bool editMode = false;

					UltraTreeNode node = this.GetNode( ownerContext );

					if ( node == null )
						return false;

					editMode = node.IsEditing;

					// Use a method of the node to resolve the appearance instead
					// of duplicating the logic.
					//
					if ( editMode )
						node.ResolveLabelEditAppearance( ref appearance, ref requestedProps );
					else
						node.ResolveAppearance ( ref appearance, ref requestedProps );
					        	
					// Setting appearance.Image to empty doesn't work. Editor check for the Image being null.
					//
					appearance.Image = null;

					// We don't want to resolve the image as part of this call
					// because we're going to do it seperately.
					requestedProps = requestedProps & ~(AppearancePropFlags.Image);

					// for a tooltip, don't display underline or strikeout text styles
					if ( ownerContext is ToolTip )
					{
						appearance.FontData.Underline = DefaultableBoolean.False;
						appearance.FontData.Strikeout = DefaultableBoolean.False;
						requestedProps = requestedProps & ~(AppearancePropFlags.FontUnderline | AppearancePropFlags.FontStrikeout);
					}

					return true;
				}

				return base.ResolveAppearance ( ownerContext, ref appearance, ref requestedProps, area, hotTracking, customArea );
			}

			#endregion // ResolveAppearance

			#region ShouldDrawFocus

			/// <summary>
			/// Returns whether the item owned by a particular context should draw the focus outline around itself if it has focus.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>True if the owner should draw the focus, false if the owner should draw the item in a disabled state.</returns>
			public override bool ShouldDrawFocus ( object ownerContext )
			{
				UltraTreeNode node = ownerContext as UltraTreeNode;

				// except for the active node, we won't draw focus on nodes which maintain focus rects
				return node != null && node.IsActive;
			}

			#endregion // ShouldDrawFocus

			#region IsMultiLine

			/// <summary>
			/// Property: 'Multiline' 
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>True if the 'Multiline' property is set on the Editor's owner or if the Editor's owner
			/// doesn't support such a property.</returns>
			public override bool IsMultiLine ( object ownerContext )
			{
				// you cannot turn off multiline in a tooltip
				UltraTreeNode node = ownerContext as UltraTreeNode;

				// Non-node contexts, such as tooltips, are always treated as multiline.
				return node == null || node.MultilineResolved;
			}

			#endregion // IsMultiLine

			#region IsReadOnly

			/// <summary>
			/// Property: 'ReadOnly'.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>True if the 'ReadOnly' property is set on the Editor's owner or if the Editor's owner doesn't support such a property.</returns>
			public override bool IsReadOnly ( object ownerContext )
			{
				// return false, which will allow the tree object to call its BeginEdit and setup 
				// the necessary management objects
				return false;
			}

			#endregion // IsReadOnly

			#region GetBorderStyle

			/// <summary>
			/// Property: 'Border Style' 
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <param name="borderStyle"></param>
			/// <returns>True if the 'BorderStyle' property is set on the Editor's owner or if the Editor's owner doesn't support such a property.</returns>
			public override bool GetBorderStyle ( object ownerContext, out UIElementBorderStyle borderStyle )
			{
				UltraTreeNode node = ownerContext as UltraTreeNode;

				// A border is drawn only around a node that is being edited.
				if ( node == null || !node.IsEditing)
				{
					borderStyle = UIElementBorderStyle.None;
					return true;
				}

				borderStyle = UIElementBorderStyle.Solid;
				return true;

			}

			#endregion // GetBorderStyle

			#region GetEditorContext

			/// <summary>
			/// Returns the context associated with the editor.
			/// </summary>
			/// <remarks>
			/// The context is typically associated with the element that is displaying the editor.
			/// </remarks>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>The context.</returns>
			public override object GetEditorContext ( object ownerContext )
			{
				UltraTreeNode node = this.GetNode( ownerContext );

				if ( node != null )
					return node.EditorContext;

				return null;
			}

			#endregion // GetEditorContext

			#region GetExternalContext

			/// <summary>
			/// Returns a context object associated with an Editor's owner.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>The context.</returns>
			public override object GetExternalContext ( object ownerContext )
			{
				return this.GetNode( ownerContext );
			}

			#endregion // GetExternalContext

			#region GetMaskInfo

			/// <summary>
			/// Returns information about a masked edit field.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <param name="mask">Receives the mask string</param>
			/// <param name="dataMode">Receives the <see cref="MaskMode"/> for data values.</param>
			/// <param name="displayMode">Receives the <see cref="MaskMode"/> for display text.</param>
			/// <param name="clipMode">Receives the <see cref="MaskMode"/> for clip text.</param>
			/// <returns>True if masking information was appropriate for the context and the data was set.</returns>
			public override bool GetMaskInfo ( object ownerContext, out string mask, out MaskMode dataMode, out MaskMode displayMode, out MaskMode clipMode )
			{
				bool returnValue = base.GetMaskInfo ( ownerContext, out mask, out dataMode, out displayMode, out clipMode );

				UltraTreeNode node = this.GetNode( ownerContext );

				// Outside edit mode, prompt characters are dropped from the displayed text but
				// literals are kept.
				if ( node != null && node.IsEditing == false )
				{
					switch ( displayMode )
					{
						case MaskMode.IncludePromptChars:
						case MaskMode.IncludeBoth:
						displayMode = MaskMode.IncludeLiterals;
						break;
				
					}
				}

				return returnValue;
			}

			#endregion // GetMaskInfo

			#region EnterEditModeOnClick

			/// <summary>
			/// Relays the virtual function of the same name on an intrinsic editor.
			/// </summary>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <returns>Returns a boolean indicating whether the editor should enter edit mode when clicked.</returns>
			public override bool EnterEditModeOnClick ( object ownerContext )
			{
				// A click never starts editing through the editor. The tree decides when label
				// editing begins.
				return false;
			}

			#endregion // EnterEditModeOnClick

			#region Listeners

			#region OnLeaveEditor

			/// <summary>
			/// Called when focus is moved away from an editor
			/// </summary>
			/// <param name="editor">Editor for which this event applies</param>
			public override void OnLeaveEditor ( EmbeddableEditorBase editor )
			{
				// we'll be exiting edit mode at the end of the call below, so we can 
				// make this method basically a NOOP
				if ( this.tree.InEndEdit )
					return;

				UltraTreeNode node = this.tree.ActiveNode;

				// Only the editor of the active editing node is ended. Events from any other
				// editor are ignored.
				if ( node != null && node.IsEditing && editor == node.EditorResolved )
				{
					this.tree.EndEdit( node, false );
				}
			}

			#endregion // OnLeaveEditor
	 
			#region OnEditorLostFocus

			/// <summary>
			/// Called when the editor loses input focus.
			/// </summary>
			/// <param name="editor">Editor for which this event applies</param>
			public override void OnEditorLostFocus( EmbeddableEditorBase editor )
			{
				// we'll be exiting edit mode at the end of the call below, so we can 
				// make this method basically a NOOP
				if ( this.tree.InEndEdit )
					return;

				UltraTreeNode node = this.tree.ActiveNode;

				if ( node != null && node.IsEditing && editor == node.EditorResolved )
				{
					// By default include the edit control in the check for the focus.
					//
					bool isActiveFormRelated = true;

					try
					{
						isActiveFormRelated = Utilities.IsActiveFormRelated( this.tree );
					}
					catch  // in case the calling thread doesn't have unmanaged code perms
					{
					}

					if ( !isActiveFormRelated )
					{
	                    this.tree.EndEdit(node, false);
					}
				}
			}

			#endregion // OnEditorLostFocus

			#region OnEditorBeforeEnterEditMode

			// If we are in BeginEdit method and in the midst of entering edit mode,
			// then don't call BeginEdit again.
			//
			/// <summary>
			/// Called before the editor enters edit mode
			/// </summary>
			/// <param name="editor">Editor for which this event applies</param>
			/// <param name="element">Editor's element</param>
			protected override bool OnEditorBeforeEnterEditMode( EmbeddableEditorBase editor, EmbeddableUIElementBase element )
			{
				// When the tree itself is inside BeginEdit, this returns true so BeginEdit is not
				// entered recursively. Otherwise the tree's BeginEdit decides whether the editor
				// may enter edit mode.
				if ( this.tree.InBeginEdit == false )
				{
					TreeNodeUIElement nodeElement = element.GetAncestor (typeof (TreeNodeUIElement) ) as TreeNodeUIElement;

					if ( nodeElement != null )
					{
						UltraTreeNode node = nodeElement.Node;

						// Nodes belonging to another control are not started from here.
						if ( node != null && node.Control == this.tree )
							return this.tree.BeginEdit ( nodeElement.Node, true, false );
					}
				}

				return true;
			}

			#endregion // OnEditorBeforeEnterEditMode
	 
			#region OnEditorMouseDown

			/// <summary>
			/// Called when the mouse is clicked when a button element is pressed.
			/// </summary>
			/// <param name="embeddableElem">The editor element that the mouse was clicked on.</param>
			/// <param name="e">An EmbeddableMouseDownEventArgs used to manage cancel functionality.</param>
			public override void OnEditorMouseDown( EmbeddableUIElementBase embeddableElem, EmbeddableMouseDownEventArgs e)
			{
				// By default the message passes through to the parent element. A button click on a
				// node instead starts editing and stops parent notification.
				e.EatMessage = false;
				e.NotifyParentElement = true;

	            if (embeddableElem != null)
	            {
	                UltraTreeNode node = embeddableElem.OwnerContext as UltraTreeNode;

	                if (e.IsButton && node != null)
	                {
	                    // when a button is clicked, begin the edit mode
	                    this.tree.BeginEdit(node);

	                    e.NotifyParentElement = false;
	                }
	            }
			}

			#endregion // OnEditorMouseDown

			#region OnEditorMouseUp

			/// <summary>
			/// Called when the mouse is clicked when a button element is released.
			/// </summary>
			/// <param name="embeddableElem">The editor element that the mouse was clicked on.</param>
			/// <param name="e">An MouseEventArgs used to manage cancel functionality.</param>
			public override void OnEditorMouseUp( EmbeddableUIElementBase embeddableElem, EmbeddableMouseEventArgs e)
			{
	            if (embeddableElem == null)
	            {
	                return;
	            }
			}

			#endregion // OnEditorMouseUp

			#endregion // Listeners

			#region SetEditorContext

			/// <summary>
			/// Sets the context associated with the editor.
			/// </summary>
			/// <remarks>
			/// The context is typically associated with the element that is displaying the editor.
			/// </remarks>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			/// <param name="editorContext"></param>
			public override void SetEditorContext ( object ownerContext, object editorContext )
			{
				UltraTreeNode node = this.GetNode( ownerContext );

				if ( node != null )
					node.EditorContext = editorContext;
			}

			#endregion // SetEditorContext

			#region ShowHotkeyPrefix

			/// <summary>
			/// Returns whether to show hotkey prefixes. Only applies to instances of UltraWinToolbar classes.
			/// </summary>
			/// <remarks>This is applicable only when visual style is XP. </remarks>
			/// <param name="ownerContext">The owner used in the method resolving the item</param>
			public override bool ShowHotkeyPrefix ( object ownerContext )
			{
				return false;
			}

			#endregion // ShowHotkeyPrefix 

			#endregion //Overrides
		}

	    #endregion // UltraTreeEditorOwner
	}
	#endregion // UltraTree SubClass
}
