using System;
using System.ComponentModel;
using System.ComponentModel.Design;
using System.ComponentModel.Design.Serialization;
using System.Collections;
using System.Drawing.Design;
using System.IO;
using System.Runtime.Serialization;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Resources;
using System.Security.Permissions;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win.AppStyling;
using Infragistics.Win.ScrollBar;
using Infragistics.Win.UltraWinTree.Serialization;
using Infragistics.Win.UltraWinTree.Design;

namespace Infragistics.Win.UltraWinTree
{
	#region UltraTree Class

	

	/// <summary>
	/// Allows for the display of hierarchical data in a treeview.
	/// </summary>
	/// <remarks>
	/// <p class="body">The UltraTree object is a Windows Form control that is used to display hierarchial 
	/// relationships between nodes of data.  The hierarchial relationships and style of the nodes is
	/// user defined.  For example, an UltraTree may be used to define the relationship of customers
	/// to their orders.  The user may then expand a customer to see thier orders.</p>
	/// </remarks>
	public partial class UltraTree : UltraControlBase, Infragistics.Shared.IUltraLicensedComponent,
        ISelectionManager, System.ComponentModel.ISupportInitialize, 
        IScrollableControl, ISilentTextBoxOwner, IImageListProvider, ITreeDesignInfo
    {	
		#region InitializeFrom
		private void InitializeFrom( UltraTreeStreamer streamer )
		{
			this.allowAutoDragScrolling   = streamer.allowAutoDragScrolling; 
			this.allowKeyboardSearch      = streamer.allowKeyboardSearch; 

			if ( this.appearances != null )
				this.appearances.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.appearances = streamer.appearances;

			if ( streamer.appearances != null )
			{		
				this.appearances.Initialize( this );	
				this.appearances.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
			}

			if ( this.appearanceHolder != null )
				this.appearanceHolder.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.appearanceHolder = streamer.appearanceHolder;

			if ( streamer.appearanceHolder != null )				
				this.appearanceHolder.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
			
			this.autoDragExpandDelay = streamer.autoDragExpandDelay; 
			this.borderStyle = streamer.borderStyle; 
			this.expansionIndicatorColor = streamer.expansionIndicatorColor; 
			this.fullRowSelect = streamer.fullRowSelect; 
			this.hideSelection = streamer.hideSelection; 
			this.imagePadding = streamer.imagePadding; 
			this.imageTransparentColor  = streamer.imageTransparentColor; 
			this.indent  = streamer.indent; 
			this.leftImagesSize = streamer.leftImagesSize; 
			this.nodeConnectorColor  = streamer.nodeConnectorColor; 
			this.nodeConnectorStyle = streamer.nodeConnectorStyle;

			if ( this.nodeLevelOverrides != null )
				this.nodeLevelOverrides.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.nodeLevelOverrides = streamer.nodeLevelOverrides;

			if ( streamer.nodeLevelOverrides != null )
				this.nodeLevelOverrides.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			if ( this.nodes != null )
				this.nodes.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			object saveDataSource = this.nodes != null ? this.nodes.DataSource : null ;
			string saveDataMember = this.nodes != null ? this.nodes.DataMember : null ;
	
			this.nodes = streamer.nodes;

			if ( streamer.nodes != null )
				this.nodes.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.Nodes.InitDataBindingMembers( saveDataSource, saveDataMember );
			
			if ( this.overrideObj != null )
				this.overrideObj.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.overrideObj = streamer.overrideObj;

			if ( streamer.overrideObj != null )
				this.overrideObj.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
			
			this.pathSeparator = streamer.pathSeparator; 
			this.rightImagesSize = streamer.rightImagesSize; 
			this.scrollable = streamer.scrollable; 
			
			if ( this.scrollbarLook != null )
				this.scrollbarLook.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.scrollbarLook = streamer.scrollbarLook;
			
			if ( streamer.scrollbarLook != null )
				this.scrollbarLook.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.showLines = streamer.showLines; 
			this.showRootLines = streamer.showRootLines; 

			if ( this.columnSettings != null )
				this.columnSettings.SubObjectPropChanged -= new PropChangeEventHandler( this.SubObjectPropChangeHandler );

			this.columnSettings = streamer.columnSettings;

			if ( this.columnSettings != null )
			{
				this.columnSettings.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
				this.columnSettings.InitControl( this );
			}

			this.synchronizeCurrencyManager = streamer.synchronizeCurrencyManager;
			this.viewStyle = streamer.viewStyle;
			this.updateMode = streamer.updateMode;
		}
		#endregion InitializeFrom

		#region IsDeserializing

		internal bool IsDeserializing
		{
			get { return this.isDeserializing; }
		}

		#endregion IsDeserializing

		#region LoadFromBinary
		/// <summary>
		/// Loads the control's state from a stream containing binary formatted state data.
		/// </summary>
		public void LoadFromBinary( System.IO.Stream stream )
		{
			this.LoadHelper( stream, true );
		}

		/// <summary>
		/// Loads the control's state from an file containing binary formatted state data.
		/// </summary>
		/// <param name="filename">Name of the file to load the state from.</param>
		public void LoadFromBinary( string filename )
		{
			System.IO.FileStream file = new System.IO.FileStream( filename, System.IO.FileMode.Open, System.IO.FileAccess.Read ); 
		
			try
			{
				this.LoadHelper( file, true );
			
			}
			finally
			{
				file.Close();
			}
		}

		#endregion LoadFromBinary

		#region LoadFromXml
		/// <summary>
		/// Loads the control's state from a stream containing xml formatted state data.
		/// </summary>
		public void LoadFromXml( System.IO.Stream stream )
		{
			this.LoadHelper( stream, false );
		}

		/// <summary>
		/// Loads the control's state from a file containing xml formatted state data.
		/// </summary>
		/// <param name="filename">Name of the file to load the state from.</param>
		public void LoadFromXml( string filename )
		{
			System.IO.FileStream file = new System.IO.FileStream( filename, System.IO.FileMode.Open, System.IO.FileAccess.Read ); 
		
			try
			{
				this.LoadHelper( file, false );
			}
			finally
			{
				file.Close();
			}
		}

		#endregion LoadFromXml

		#region LoadHelper
		private void LoadHelper( System.IO.Stream stream, bool loadAsBinary )
		{
			UltraTreeStreamer streamer = null;
			
			System.Runtime.Serialization.IFormatter formatter;
			if (this.ActiveNode != null && this.ActiveNode.IsEditing)
			{
				// end and accept editing
				//
				this.EndEdit(this.ActiveNode, false);
			}

			try
			{
				this.isDeserializing = true;
				if ( loadAsBinary )
				{					
					System.Runtime.Serialization.Formatters.Binary.BinaryFormatter binaryFormatter = 
						new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter();

					binaryFormatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;
					formatter = binaryFormatter;
				}
				else
				{
					System.Runtime.Serialization.Formatters.Soap.SoapFormatter soapFormatter =
												new System.Runtime.Serialization.Formatters.Soap.SoapFormatter();

					soapFormatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;
					formatter = soapFormatter;
				}

				formatter.Binder = new Infragistics.Win.UltraWinTree.Serialization.Binder();		
		
				try
				{
					streamer = formatter.Deserialize( stream ) as UltraTreeStreamer;
				}
				catch ( Exception exc )
				{
					throw new ApplicationException( SR.GetString("LE_V2_Exception_42" ), exc );
				}

				this.selectedNodes = null;
                this.topNode = null;
                this.ActiveNode = null;
			
				if ( streamer != null )
				{
					if ( this.treeNodeKeys != null )
						this.treeNodeKeys.Clear();

					this.Reset(false, false);
					this.InitializeFrom( streamer );
				}

			    // Hook up the deserialized objects and then
                // manually dirty the visible nodes afterwards
			    //
                this.HookupDeserializedObjects( );
                this.VisibleNodesManager.IsDirty = true;
                this.ControlUIElement.DirtyChildElements( true );

				
				if ( this.DesignMode )
					this.NotifyDesignEnvironmentOfChange();
			}
			finally
			{
				this.isDeserializing = false;
			}
			
		}
		#endregion LoadHelper

		#region Reset
		#region Reset - control

		internal void Reset(bool resetImagelist)
		{
			this.Reset(resetImagelist, true);
		}

		internal void Reset( bool resetImagelist, bool resetDataSource )
		{
			this.ResetActiveNode();
			this.ResetBorderStyle();			
			this.ResetHideSelection();
			if(resetImagelist)
			    this.ResetImageList();
			this.ResetLeftImagesSize();
			this.ResetRightImagesSize();
			this.ResetIndent();
			this.ResetNextNodeIndex();
			this.ResetNodeLevelOverrides();
			this.ResetOverride();
			this.ResetPathSeparator();
			this.ResetScrollable();
			this.ResetSelectionStrategyFilter();
			this.ResetShowLines();
			this.ResetShowRootLines();
			this.ResetScrollBarLook();
			this.ResetAllowKeyboardSearch();
			this.ResetAllowAutoDragScrolling();
			this.ResetAutoDragExpandDelay();
			this.ResetAppearance();
			this.ResetAppearances();
			this.ResetColumnSettings();
			
			if ( resetDataSource )
			{
				this.ResetDataSource();   
				this.ResetDataMember();
			}			
			
			this.ResetSynchronizeCurrencyManager();			
			this.ResetViewStyle();
			this.ResetUpdateMode();
			this.ResetScrollBounds();
		}



		#endregion Reset - control
		#endregion Reset

		#region SaveAsBinary
		/// <summary>
		/// Saves the control's state to a stream using binary formatting.
		/// </summary>
		public void SaveAsBinary( System.IO.Stream stream )
		{

			this.SaveHelper( stream, true );
		}

		/// <summary>
		/// Saves the control's state to an file using binary formatting.
		/// </summary>
		/// <param name="filename">Name of the file to save the state to.</param>
		public void SaveAsBinary( string filename )
		{
			System.IO.FileStream file = new System.IO.FileStream( filename, System.IO.FileMode.Create, System.IO.FileAccess.Write ); 
		
			try
			{
				this.SaveHelper( file, true );
			}
			finally
			{
				file.Close();
			}
		}
		#endregion SaveAsBinary

		#region SaveAsXml
		/// <summary>
		/// Saves the control's state to a stream using xml formatting.
		/// </summary>
		public void SaveAsXml( System.IO.Stream stream )
		{
			
				this.SaveHelper( stream, false );
		}
		
		/// <summary>
		/// Saves the control's state to an file using xml formatting.
		/// </summary>
		/// <param name="filename">Name of the file to save the state to.</param>
		public void SaveAsXml( string filename )
		{
			System.IO.FileStream file = new System.IO.FileStream( filename, System.IO.FileMode.Create, System.IO.FileAccess.Write ); 
		
			try
			{
				this.SaveHelper( file, false );
			}
			finally
			{
				file.Close();
			}
		}
		#endregion SaveAsXml

		#region SaveHelper
		private void SaveHelper( System.IO.Stream stream, bool saveAsBinary )
		{
			
			UltraTreeStreamer streamer = new UltraTreeStreamer( this );

			StreamingContext context = new StreamingContext( StreamingContextStates.Persistence, streamer );
			
			if ( saveAsBinary )
			{
				System.Runtime.Serialization.Formatters.Binary.BinaryFormatter formatter =
										new System.Runtime.Serialization.Formatters.Binary.BinaryFormatter(
										null, 									
										context );
				
				formatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;

				try
				{
					formatter.Serialize( stream, streamer );
				}
				catch ( Exception exc )
				{
					throw new ApplicationException( SR.GetString("LE_V2_Exception_43" ), exc );
				}
			}
			else
			{
				System.Runtime.Serialization.Formatters.Soap.SoapFormatter formatter =
										new System.Runtime.Serialization.Formatters.Soap.SoapFormatter(
										null, 									
										context );
				
				formatter.AssemblyFormat = System.Runtime.Serialization.Formatters.FormatterAssemblyStyle.Simple;
	
				try
				{
					formatter.Serialize( stream, streamer );
				}
				catch ( Exception exc )
				{
					throw new ApplicationException( SR.GetString("LE_V2_Exception_43" ), exc );
				}
			}
		}
		#endregion SaveHelper


        #region AllowCopyResolved

        internal bool AllowCopyResolved
        {
            get
            {
                // If no override, default to false
                if (this.HasOverride && this.overrideObj.ShouldSerializeAllowCopy())
                    return (this.overrideObj.AllowCopy == DefaultableBoolean.True);

                return false;
            }
        }

        #endregion AllowCopyResolved

        #region AllowCutResolved

        internal bool AllowCutResolved
        {
            get
            {
                // If no override, default to false
                if (this.HasOverride && this.overrideObj.ShouldSerializeAllowCut())
                    return (this.overrideObj.AllowCut == DefaultableBoolean.True);

                return false;
            }
        }

        #endregion AllowCutResolved

        #region AllowPasteResolved

        internal bool AllowPasteResolved
        {
            get
            {
                // If no override, default to false
                if (this.HasOverride && this.overrideObj.ShouldSerializeAllowPaste())
                    return (this.overrideObj.AllowPaste == DefaultableBoolean.True);

                return false;
            }
        }

        #endregion AllowPasteResolved

        #region CopySelectedNodes

        /// <summary>
        /// Copies the current selection of nodes to the clipboard.
        /// </summary>
        /// <returns>True if the nodes were successfully copied to the clipboard</returns>
        /// <remarks>
        /// <p class="body">Preserves the visual order of not only the selection but any descendant node of any selected node is included. 
        /// The method will raise the <see cref="UltraTree.BeforeCopy"/> event, copy the selected nodes
        /// to the system clipboard and then raise the <see cref="UltraTree.AfterCopy"/> event.</p>
        /// </remarks>
        public bool CopySelectedNodes()
        {
            return this.CopySelectedNodesHelper(true, false);
        }
        #endregion CopySelectedNodes

        #region CopySelectedNodesHelper

        private bool CopySelectedNodesHelper(bool allowExceptions, bool honorAllowCopy)
        {
            if (this.selectedNodes == null || this.selectedNodes.Count < 1)
            {
                return false;
            }

            // Look at the AllowCopyResolved property of all the selected nodes and remove any that don't allow copying.
            // Verify all selected nodes when using the imperative CopySelectedNodes call since we want to alert the user 
            // about the issue with nested nodes.
            //
            System.Collections.ArrayList list = new System.Collections.ArrayList(5);

            for (int i = 0; i < this.selectedNodes.Count; i++)
            {
                if (!honorAllowCopy)
                    this.selectedNodes[i].VerifyCanCutCopyOrPaste();

                if (!honorAllowCopy || this.selectedNodes[i].AllowCopyResolved)
                    list.Add(this.selectedNodes[i]);
            }

            if (0 == list.Count)
                return false;

            SelectedNodesCollection clonedList = new SelectedNodesCollection(true);
            clonedList.AddNodes(list);

            clonedList.SortByPosition();
            BeforeCopyEventArgs eventArgs = new BeforeCopyEventArgs(clonedList);
            this.FireEvent(TreeEventIds.BeforeCopy, eventArgs);
            if (eventArgs.Cancel)
                return false;	

            // See the CutSelectedNodes (calling SelectedNodesCollection.CutToClipboard) method
            // for details about try-catch.
            //
            bool retVal = false;
            try
            {
                retVal = clonedList.CopyToClipboard();
            }
            catch
            {
                if (allowExceptions)
                    throw;
            }

            this.FireEvent(TreeEventIds.AfterCopy, new AfterCopyEventArgs( clonedList ));

            return retVal;

        }
        #endregion CopySelectedNodesHelper

        #region CutSelectedNodes

        /// <summary>
        /// Cut selected nodes
        /// </summary>
        /// <returns>True if the nodes were successfully cut to the clipboard</returns>
        /// <remarks>
        /// <p class="body">Preserves the visual order of all nodes including descendant nodes. The method 
        /// will raise the <see cref="UltraTree.BeforeCut"/> event, cut the selected nodes
        /// to the system clipboard and then raise the <see cref="UltraTree.AfterCut"/> event.</p>
        /// </remarks>
        public bool CutSelectedNodes()
        {
            return this.CutSelectedNodesHelper(true, false);
        }

        #endregion CutSelectedNodes

        #region CutSelectedNodesHelper

        private bool CutSelectedNodesHelper(bool allowExceptions, bool honorAllowCut)
        {
            if (this.selectedNodes == null || this.selectedNodes.Count < 1)
                return false;

            // Verify each selected node when using the Imperative API. Otherwise we could just have some invalid selections and not be able to figure out why it won't happen
            // Also just pass those that are allowed on
            //
            System.Collections.ArrayList allowedNodes = new System.Collections.ArrayList(5);

            for (int i = 0; i < this.selectedNodes.Count; i++)
            {
                if (!honorAllowCut)
                    this.selectedNodes[i].VerifyCanCutCopyOrPaste();
                
                // Invalid collections already throw meaningful exceptions. Only filter out nodes that that allow cut == false
                if (!honorAllowCut || this.selectedNodes[i].AllowCutResolved)
                    allowedNodes.Add(this.selectedNodes[i]);
            }

            if (0 == allowedNodes.Count)
                return false;

            SelectedNodesCollection clonedList = new SelectedNodesCollection(true);
            clonedList.AddNodes(allowedNodes);

            clonedList.SortByPosition();


            BeforeCutEventArgs eventArgs = new BeforeCutEventArgs(clonedList);
            this.FireEvent( TreeEventIds.BeforeCut, eventArgs );
			if ( eventArgs.Cancel )
				return false;	

            // Wrap SelectedNodesCollection.CutToClipboard in a try-catch. The allowExceptions 
            // parameter controls whether exceptions are raised or not.
            //
			bool IsSuccess = false;
            try
            {
                IsSuccess = clonedList.CutToClipboard();
            }
            catch
            {
                if ( allowExceptions )
                    throw;
            }

            this.FireEvent( TreeEventIds.AfterCut, new AfterCutEventArgs( clonedList ) );

            return IsSuccess;
        }
        #endregion CutSelectedNodesHelper
		
		#region PasteNodes

		#region PasteNodes()

		/// <summary>
		/// Pastes the nodes from the clipboard.
		/// </summary>
		/// <returns>Returns true if the nodes are successfully pasted.</returns>
		/// <remarks>
		/// <p class="body">The method will paste clipboard nodes under the ActiveNode.
		/// The nodes will be pasted after the <see cref="UltraTree.BeforePaste"/> event is fired.
		/// If the <see cref="BeforePasteEventArgs.Cancel"/> property of the event is set to
		/// true, the paste will be cancelled.</p>
		/// </remarks>
		public bool PasteNodes()
		{
			return this.PasteNodes(this.ActiveNode);
		}
		#endregion PasteNodes()

		#region PasteNodes(UltraTreeNode)

		/// <summary>
		/// Pastes the nodes under the specified parentNode.
		/// </summary>
		/// <param name="parentNode">UltraTreeNode under which to paste nodes.</param>
		/// <returns>Returns true if the nodes were successfully pasted.</returns>
		/// <remarks>
		/// <p class="body">The method will paste clipboard nodes under the specified parentNode at the
		/// next index of the specified node's children.  The nodes will be pasted after the 
		/// <see cref="UltraTree.BeforePaste"/> event is fired. If the <see cref="BeforePasteEventArgs.Cancel"/> 
		/// property of the event is set to true, the paste will be cancelled. If the specified parent
		/// node is null, the nodes will be pasted at the next index of the control.  If the specified
		/// parent node does not have children, they will be pasted at the index 0.</p>
		/// </remarks>
		public bool PasteNodes(UltraTreeNode parentNode)
		{
			return this.PasteNodes(parentNode, this.GetNodeCollectionNextIndex(parentNode));
		}

		#endregion PasteNodes(UltraTreeNode)

		#region GetNodeCollectionNextIndex

		// Shared by the PasteNodes overloads.
		private int GetNodeCollectionNextIndex(UltraTreeNode parentNode)
		{
			if (null == parentNode)
				return this.Nodes.Count;

			if (false == parentNode.HasNodes)
				return 0;

			return parentNode.Nodes.Count;
		}
		#endregion GetNodeCollectionNextIndex

		#region PasteNodes(UltraTreeNode, int)

		/// <summary>
		/// Pastes the nodes under the specified parentNode at the speicifed index of the parentNode's children.
		/// </summary>
		/// <param name="parentNode">UltraTreeNode under which nodes are pasted.</param>
		/// <param name="index">Index of the parentNode's children.</param>
		/// <returns>Returns true if the nodes are successfully pasted.</returns>
		/// <remarks>
		/// <p class="body">The method will paste clipboard nodes under the specified parentNode at the
		/// specified index.  The nodes will be pasted after the <see cref="UltraTree.BeforePaste"/> event 
		/// is fired. If the <see cref="BeforePasteEventArgs.Cancel"/> property of the event is set to true, 
		/// the paste will be cancelled. If the specified parent node is null, the nodes will be pasted
		/// at the specified index of the control.  If the specified parent node does not have children, 
		/// they will be pasted at the index 0.</p>
		/// </remarks>
		public bool PasteNodes(UltraTreeNode parentNode, int index)
		{
			// Validate the parent node.
			//
			if ( null != parentNode	&& ( parentNode.Control != this ) )
				throw new ArgumentException( SR.GetString("LE_V3_Exception_46") );

			if ( null != parentNode )
				parentNode.VerifyCanCutCopyOrPaste();

			SelectedNodesCollection selectedNodesCollection = new SelectedNodesCollection(true);
			Exception clipboardException = null;

			try
			{
				// Get the pasted nodes from the clipboard.
				//
				TreeNodesCollection pastedNodes = null;

				try
				{
					IDataObject data = Clipboard.GetDataObject();
					if (null != data && data.GetDataPresent( typeof( TreeNodesCollection ) ) )
					{
						pastedNodes = data.GetData( typeof( TreeNodesCollection ) ) as TreeNodesCollection;

						if ( null != pastedNodes )
						{
							selectedNodesCollection.InternalAddRange( pastedNodes.All );
							selectedNodesCollection.Tag = pastedNodes.Tag;
						}
					}
				}
				catch ( Exception exc )
				{
					clipboardException = exc;
					return false;
				}

				BeforePasteEventArgs eventArgs = new BeforePasteEventArgs( selectedNodesCollection, 
					parentNode, index );
				this.FireEvent( TreeEventIds.BeforePaste, eventArgs );
				if ( eventArgs.Cancel )
					return false;

				parentNode	= eventArgs.ParentNode;
				index		= eventArgs.Index;

				try
				{
					// Validate that the parent node does not have any root nodes with keys 
					// already defined in this control.
					//
					TreeNodesCollection.ValidateChildKeysDontExist( pastedNodes, this );

					TreeNodesCollection collection;

					// Get the TreeNodesCollection to paste to.
					//
					if ( null != parentNode )
						collection = parentNode.Nodes;
					else
						collection = this.Nodes;

					// Paste the nodes to the control.
					//
					if ( null != pastedNodes )
						collection.PasteNodes( index, pastedNodes.All );

				}
				catch ( Exception exc )
				{
					clipboardException = exc;
					return false;
				}


				AfterPasteEventArgs afterEvent = new AfterPasteEventArgs( selectedNodesCollection );
				this.FireEvent( TreeEventIds.AfterPaste, afterEvent );
				if ( afterEvent.SelectPastedNodes  )
					this.SelectNewSelection( selectedNodesCollection );

			}
			finally
			{
				if (null != clipboardException)
				{
					PasteErrorEventArgs PasteErrorEvent = new PasteErrorEventArgs( selectedNodesCollection, clipboardException );
					this.FireEvent( TreeEventIds.PasteError, PasteErrorEvent );
					if ( PasteErrorEvent.DisplayErrorMessage == true )
					{
						string msg = SR.GetString("PasteErrorMessage", clipboardException.Message );

						string caption = SR.GetString("PasteErrorMessageCaption");

						MessageBox.Show( this, msg, caption, MessageBoxButtons.OK, MessageBoxIcon.Error );
					}
				}
			}
			return true;
		}

		#endregion // PasteNodes(UltraTreeNode, int)

		#region PasteNodes(UltraTreeNode, NodePosition)
		/// <summary>
		/// Pastes the nodes under a relative node in the specified position.
		/// </summary>
		/// <param name="relativeNode">Node relative to which the nodes are pasted.</param>
		/// <param name="relativePosition">Position relative to the relativeNode at which the nodes are pasted.</param>
		/// <remarks>
		/// <p class="body">The method pastes the nodes under the specified relativeNode in the 
		/// relativeNode's parent collection in the place specified by the relativePosition <see cref="NodePosition"/>.
		/// The nodes will be pasted after the <see cref="UltraTree.BeforePaste"/> event is fired. If the <see cref="BeforePasteEventArgs.Cancel"/>
		/// property of the event is set to true, the paste will be cancelled. </p>
		///	</remarks>
		public bool PasteNodes(UltraTreeNode relativeNode, NodePosition relativePosition)
		{
			if ( null == relativeNode )
				throw new ArgumentNullException( SR.GetString("LE_V3_Exception_47") );

			if ( relativeNode.Control != this )
				throw new ArgumentException( SR.GetString("LE_V3_Exception_48") );

			int index = -1;

			switch (relativePosition)
			{
				case NodePosition.First:
					index = 0;
					break;

				case NodePosition.Last:
					index = this.GetNodeCollectionNextIndex(relativeNode.Parent);
					break;

				case NodePosition.Next:
					index = relativeNode.Index + 1;
					break;

				case NodePosition.Previous:
					index = relativeNode.Index;
					break;
			}

			return this.PasteNodes(relativeNode.Parent, index);
		}

		#endregion // PasteNodes(UltraTreeNode, NodePosition)

		#endregion PasteNodes

		#region RefreshMetrics
		/// <summary>
		/// Invalidates the metrics cache of the control.
		/// </summary>
		[EditorBrowsable(EditorBrowsableState.Never)]
		[Browsable(false)]
		public void RefreshMetrics()
		{
			this.BumpMetricsVersion();

			if ( null != this.UIElement )
				this.UIElement.DirtyChildElements( true );
		}
		#endregion RefreshMetrics

		#region EditorControlContainer
		// The editor container is held through a weak reference.
		//
		internal Control EditorControlContainer
		{
			get
			{
				// If form exists then return it.
				if ( null != this.editorControlForm && this.editorControlForm.IsAlive )
					return this.editorControlForm.Target as Control;

				// Loop until we go right down to the top most level (root) of the form.
				// Return us the root control.
				//
				Control control = this.Parent;
				while (control.Parent != null)
					control = control.Parent;

				return control;
			}
			set
			{
                this.editorControlForm = null == value ? null : new WeakReference( value );
			}
		}

		#endregion // EditorControlContainer

		#region AccessibilityNotifyClientsInternal
		internal void AccessibilityNotifyClientsInternal(AccessibleEvents accEvent, int childID)
		{
			// The AccessibilityNotifyClients was throwing an oject disposed exception
			// when the app was being shut down. Check to see if the control is alive
			// before calling it.
			//
			if ( this.IsDisposed || this.Disposing || !this.IsHandleCreated )
				return;

			if ( accEvent == AccessibleEvents.FocusChange && !this.Focused )
				return;

			this.AccessibilityNotifyClients(accEvent, childID);
		}
		#endregion AccessibilityNotifyClientsInternal	

		#region CreateAccessibilityInstance

		///<summary>
		/// Used to provide info about the the Ultra Tree control.
		///</summary>
		protected override System.Windows.Forms.AccessibleObject CreateAccessibilityInstance()
		{
			return new TreeAccessibleObject(this);
		}

		#endregion CreateAccessibilityInstance

		#region CreateNodeAccessibilityInstance

		/// <summary>
		/// Used to provide information on a node level.
		/// </summary>
		protected internal virtual AccessibleObject CreateNodeAccessibilityInstance(UltraTreeNode node)
		{
			return (new UltraTreeNode.NodeAccessibleObject(node)).AccessibleObject;
		}

		#endregion CreateNodeAccessibilityInstance

		#region Properties

		#region ColumnSettings

		/// <summary>
		/// Returns or sets an object that provides column settings for the UltraTree.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
		[LocalizedDescription("LD_UltraTree_P_ColumnSettings")]
		public UltraTreeColumnSettings ColumnSettings
		{
			get
			{
				if ( null == this.columnSettings )
				{
					this.columnSettings = new UltraTreeColumnSettings( this);
					this.columnSettings.SubObjectPropChanged += new PropChangeEventHandler( this.SubObjectPropChangeHandler );
				}

				// If the Colum object has persistent information then this could
				// be the first access to the Columns collection.  Therefore,
				// if the column collection doesn't point back to its dad then
				// give it a chance to init itself from the persisted information
				//
				if ( null == this.columnSettings.Control )
					this.columnSettings.InitControl ( this );

				return this.columnSettings;
			}
		}


		/// <summary>
		/// Returns true if the columnSettings property has been changed from its default and needs to be persisted.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// <p class="body">If the columnSettings property has been changed from its default, which is a null 
		/// reference, true will be returned so that the development tool can properly persist the code associated 
		/// with the control's properties.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeColumnSettings()
		{
			return null != this.columnSettings && this.columnSettings.ShouldSerialize();
		}

		/// <summary>
		/// Resets the columnSettings property to its default state.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetColumnSettings()
		{
			if ( null != this.columnSettings )
				this.columnSettings.Reset();
		}

		#endregion ColumnSettings

		#region DataSource/DataMember	

		/// <summary>
		/// Returns or sets the data source to which the Control is bound.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property gets and sets the <see cref="TreeNodesCollection.DataSource"/> of the root nodes collection.</p>
		/// </remarks>
		[LocalizedDescription("LD_UltraTree_P_DataSource")]
		[LocalizedCategory("LC_Behavior")]
		[TypeConverter("System.Windows.Forms.Design.DataSourceConverter, System.Design")]
		[RefreshProperties(RefreshProperties.All)]
		public object DataSource
		{
			get
			{
				return this.Nodes.DataSource;
			}
			set	
			{
				this.Nodes.DataSource = value;
			}
		}
		
		/// <summary>
		/// Returns true if the dataSource property has been set to something other then null.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public bool ShouldSerializeDataSource()
		{
			return this.Nodes.ShouldSerializeDataSource();
		}

		/// <summary>
		/// Resets the dataSource property to its default state which is a null reference.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[EditorBrowsable( EditorBrowsableState.Advanced )]
		public void ResetDataSource()
		{
			this.Nodes.ResetDataSource();
		}	

		/// <summary>
		/// Returns or sets the property that indentifies what data source field to bind the node levels to.
		/// </summary>
		/// <remarks>
		/// <p class="body">This property gets and sets the <see cref="TreeNodesCollection.DataMember"/> of the root nodes collection.</p>
		/// </remarks>
		[RefreshProperties(RefreshProperties.All)]
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraTree_P_DataMember")]
		[Editor("System.Windows.Forms.Design.DataMemberListEditor, System.Design", "System.Drawing.Design.UITypeEditor, System.Drawing")]
		public string DataMember
		{
			get
			{
				return this.Nodes.DataMember;
			}
			set	
			{
				this.Nodes.DataMember = value;
			}
		}

		/// <summary>
		/// Returns true if the dataMember property has been set to something other then an empty string.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeDataMember()
		{
			return this.Nodes.ShouldSerializeDataMember();
		}

		/// <summary>
		/// Resets the dataMember property to its default state which is an empty string.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetDataMember()
		{
			this.Nodes.ResetDataMember();
		}
		#endregion DataSource/DataMember

		#region SynchronizeCurrencyManager

		/// <summary>
		/// Returns or sets whether to synchronize positions in a databound Tree with other controls bound
		/// to the same data source.
		/// </summary>
		[LocalizedDescription("LD_UltraTree_P_SynchronizeCurrencyManager")]
		[LocalizedCategory("LC_Behavior")]
		public bool SynchronizeCurrencyManager
		{
			get
			{
				return this.synchronizeCurrencyManager;
			}
			set
			{
				if ( value != this.synchronizeCurrencyManager )
				{
					this.synchronizeCurrencyManager = value;	
					base.NotifyPropChange( PropertyIds.SynchronizeCurrencyManager );
				}

				
			}
		}

		/// <summary>
		/// Resets the SynchronizeCurrencyManager property to its default state which is false.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetSynchronizeCurrencyManager()
		{
			this.SynchronizeCurrencyManager = false;
		}

		#endregion SynchronizeCurrencyManager

		#region ViewStyle

		/// <summary>
		/// Returns or sets the ViewStyle of the control.
		/// </summary>
		/// <remarks>
		/// <p class="body">Specifies whether the tree has root-level multi column
		/// style like the grid, or standard style where individual nodes don't share their columns.
		/// This influences how the tree behaves in many ways. For example, by default when
		/// this property is set to Default it is resolved the ViewStyle to Grid if any column
		/// sets are defined on the settings, or nodes are data bound.
		/// </p>
		/// </remarks>		
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraTree_P_ViewStyle")]
		public ViewStyle ViewStyle
		{
			get
			{
				return this.viewStyle;
			}
			set
			{
				if ( value != this.viewStyle )
				{
					this.viewStyle = value;

					this.BumpMetricsVersion();

					if (this.ScrollBounds == ScrollBounds.ScrollToLastItem)
					{
						this.VisibleNodesManager.IsDirty = true;
						this.ScrollbarControl.SetVScrollbarDirty(true);
						this.VisibleNodesManager.VerifyScrollBoundsForTopNode();

						if( null != this.UIElement )
						{
							this.UIElement.DirtyChildElements( false );
							this.UIElement.VerifyChildElements( true );
						}
					}
				
					base.NotifyPropChange( PropertyIds.ViewStyle );
				}
			}
		}

		/// <summary>
		/// Returns true if the viewStyle property has changed and needs to be persisted.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeViewStyle()
		{
			return this.viewStyle != ViewStyle.Default;
		}

		/// <summary>
		/// Resets the viewStyle property to its default state which is ViewStyle.Default.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetViewStyle()
		{
			this.ViewStyle = ViewStyle.Default;
		}

		/// <summary>
		/// Returns the resolved value of the ViewStyle property (read-only).
		/// </summary>
		/// <remarks>
		/// <p class="body">Specifies whether the tree has root-level multi column
		/// style like the grid, or standard style where individual nodes don't share their columns.
		/// This influences how the tree behaves in many ways. For example, by default when
		/// this property is set to Default it is resolved the ViewStyle to Grid if any column
		/// sets are defined on the settings, or nodes are data bound.
		/// </p>
		/// </remarks>
		[ Browsable(false) ]
		[ DesignerSerializationVisibility( DesignerSerializationVisibility.Hidden ) ]
		public ViewStyle ViewStyleResolved
		{
			get
			{
				ViewStyle vs = this.ViewStyle;				
				
				if ( ViewStyle.Default == vs )
				{
					
					if ( this.ColumnSettings.ColumnSets.Count > 0 || this.Nodes.DataSource != null || this.BoundRootDescendantCount > 0 )
						vs = ViewStyle.Grid;
					else
						vs = ViewStyle.Standard;
				}

				return vs;
			}
		}

		/// <summary>
		/// Returns true if ViewStyle is set to Standard.
		/// </summary>
		internal bool IsViewStyleStandard
		{
			get { return this.ViewStyleResolved == ViewStyle.Standard; }
		}

		/// <summary>
		/// Returns true if ViewStyle is set to Grid.
		/// </summary>
		internal bool IsViewStyleGrid
		{
			get { return this.ViewStyleResolved == ViewStyle.Grid; }
		}

		/// <summary>
		/// Returns true if ViewStyle is set to OutlookExpress.
		/// </summary>
		internal bool IsViewStyleOutlookExpress
		{
			get { return this.ViewStyleResolved == ViewStyle.OutlookExpress; }
		}

		/// <summary>
		/// Returns true if ViewStyle is set to FreeForm.
		/// </summary>
		internal bool IsViewStyleFreeForm
		{
			get { return this.ViewStyleResolved == ViewStyle.FreeForm; }
		}
		#endregion ViewStyle

		#region ScrollBounds

		/// <summary>
		/// Returns or sets a value indicating how to bound the target scrolling position.
		/// </summary>
		[LocalizedCategory("LC_Behavior")]
		[LocalizedDescription("LD_UltraTree_P_ScrollBounds")]
		public ScrollBounds ScrollBounds
		{
			get
			{
				return this.scrollBounds;
			}
			set
			{
				if ( value != this.scrollBounds )
				{
					this.scrollBounds = value;
					this.VisibleNodesManager.IsDirty = true;
					base.NotifyPropChange( PropertyIds.ScrollBounds );
				}
			}
		}

		/// <summary>
		/// Returns true if the scrollBounds property has been changed from its default and needs to be persisted.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// <p class="body">If the scrollBounds property has been changed from its default, which is <b>ScrollToLastItem</b>, 
		/// true will be returned so that the development tool can properly persist the code associated 
		/// with the control's properties.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public bool ShouldSerializeScrollBounds()
		{
			return this.scrollBounds != ScrollBounds.ScrollToLastItem;
		}

		/// <summary>
		/// Resets the scrollBounds property to its default state which is <b>ScrollBounds.ScrollToLastItem</b>.
		/// </summary>
		/// <remarks>
		/// <p class="body">Note, this method is typically only called by development tools and is not normally
		/// invoked by user code.</p>
		/// </remarks>
		[ EditorBrowsable( EditorBrowsableState.Advanced ) ]
		public void ResetScrollBounds()
		{
			this.ScrollBounds = ScrollBounds.ScrollToLastItem;
		}

		#endregion ScrollBounds

		#endregion Properties

		#region Internal Methods

		#region ThemesActive

		internal bool ThemesActive
		{
			get
			{
				return this.SupportThemes &&
						XPThemes.ThemesSupported &&
						XPThemes.IsThemeActive &&
						XPThemes.AppControlsThemeThemed;					
			}
		}

		#endregion ThemesActive

		#region GetAssociatedNodesCollections
		// The includeDescendantsOfCollapsedNodes parameter should be true when we
		// need to get the associated nodes for resetting the column set associations.
		//
		internal void GetAssociatedNodesCollections(
			ref ArrayList list,
			UltraTreeNode node,
			UltraTreeColumnSet columnSet,
			bool includeDescendantsOfCollapsedNodes)
		{
			if ( null == list || 0 == this.Nodes.Count )
				return;

			TreeNodesCollection coll = null == node ? this.Nodes : ( node.HasNodes ? node.Nodes : null );
			if ( null == coll )
				return;

			bool added = false;
			// If collection's column set is the column set passed in, add it to the list
			if ( coll.ColumnSetResolved == columnSet )
			{
				added = true;
				list.Add( coll );
			}

			bool expanded = includeDescendantsOfCollapsedNodes || ( null != node && node.Expanded );

			// Recurse for all the children.
			//
			if ( expanded || ( ! added && ! includeDescendantsOfCollapsedNodes ) )
			{
				for ( int i = 0; i < coll.Count; i++ )
				{
					UltraTreeNode childNode = coll[i];
					this.GetAssociatedNodesCollections( ref list, childNode, columnSet, 
						includeDescendantsOfCollapsedNodes );
				}
			}
		}
		#endregion // GetAssociatedNodesCollections

		#region GetAssociatedNodes

		internal void GetAssociatedNodes(
			ref ArrayList list,
			UltraTreeNode node,
			UltraTreeColumnSet columnSet)
		{
			if ( null == list || 0 == this.Nodes.Count )
				return;

			// If node has its column set's override and it equals the column set passed in,
			// add it to the list
			if ( null != node && node.HasOverride && node.Override.HasColumnSet && node.Override.ColumnSet == columnSet )
				list.Add( node );

			TreeNodesCollection coll = null == node ? this.Nodes : ( node.HasNodes ? node.Nodes : null );
			if ( null == coll )
				return;

			// Recurse for all the children.
			for ( int i = 0; i < coll.Count; i++ )
			{
				UltraTreeNode childNode = coll[ i ];
				this.GetAssociatedNodes( ref list, childNode, columnSet );
			}
		}
		#endregion // GetAssociatedNodes

		#region SetSelectedColumn
		internal void SetSelectedColumn( UltraTreeNodeColumn column )
		{
			this.selectedColumn = column;
		}
		#endregion // SetSelectedColumn

		#region GridBagLayoutDragManager
		internal UltraTreeGridBagLayoutDragManager GridBagLayoutDragManager
		{
			get
			{
				if ( null == this.gridBagLayoutDragManager )
					this.gridBagLayoutDragManager = new UltraTreeGridBagLayoutDragManager( this );

				return this.gridBagLayoutDragManager;
			}
		}
		#endregion // GridBagLayoutDragManager

		#region SpanResizeCursorHorz
		internal Cursor SpanResizeCursorHorz
		{
			get
			{
				if ( null == spanResizeCursorHorz )
				{
					Stream s = typeof( UltraTree ).Module.Assembly.GetManifestResourceStream( 
						typeof( UltraTree ), "SpanResizeHorz.cur" );

					spanResizeCursorHorz = new Cursor( s );
					s.Close( );
				}

                return spanResizeCursorHorz == null ? Cursors.SizeWE : spanResizeCursorHorz;
			}
		}
		#endregion // SpanResizeCursorHorz

		#endregion Internal Methods		
    }

	#endregion UltraTree Class
}
