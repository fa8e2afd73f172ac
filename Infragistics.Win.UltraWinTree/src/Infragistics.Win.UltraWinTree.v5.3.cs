using System;
using System.Collections;
using Infragistics.Shared;
using System.Diagnostics;
using System.Security.Permissions;
using System.Reflection;
using System.Windows.Forms;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using Infragistics.Shared.Serialization;
namespace Infragistics.Win.UltraWinTree
{
    #region NodeEnumerator Class

    /// <summary>
    /// Enumerates the UltraTreeNodes in a UltraTreeNodesCollection
    /// </summary>
    public class NodeEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
    {
        #region Constructors
        internal NodeEnumerator(TreeNodesCollection nodes) : base(nodes)
        {
            Debug.Assert(nodes != null, "NodeEnumerator Constructor - nodes are null!");

			// Bound nodes are checked before the enumeration starts, so the collection reflects
			// the data source while it is being enumerated.
			if (nodes != null)
				nodes.VerifyBoundNodes();            
        }

		/// <summary>
		/// A selected-nodes collection is enumerated as it stands, with no bound-node check.
		/// </summary>
		internal NodeEnumerator( SelectedNodesCollection nodes ) : base( nodes )
		{
		}
        #endregion
        
        #region Current
        /// <summary>
        /// Gets the current <see cref="UltraTreeNode"/> In the collection
        /// </summary>
        public UltraTreeNode Current
        {
            get
            {
                return (UltraTreeNode)((IEnumerator)this).Current;
            }
        }
        #endregion
    }
	#endregion
}

namespace Infragistics.Win.UltraWinTree
{
	#region TreeNodeUIElement Class

	/// <summary>
	/// The UIElement for a tree node
	/// </summary>
	public class TreeNodeUIElement : UIElement
	{
		#region TreeNodeUIElement Constructors

		/// <summary>
		/// Constructs TreeNodeUIElement and initializes element hierarchy from UIElement 'parent'.
		/// </summary>
		/// <param name="parent">UIElement parent object.</param>
		public TreeNodeUIElement(UIElement parent) : base(parent)
		{
		}
		#endregion TreeNodeUIElement Constructors

		#region InitializeNode

		internal void InitializeNode(UltraTreeNode node)
		{
			this.PrimaryContext = node;
		}
		#endregion // InitializeNode

		#region Node

		/// <summary>
		/// The tree node represented by the TreeNodeUIElement
		/// </summary>
		public UltraTreeNode Node
		{
			get
			{
				return this.PrimaryContext as UltraTreeNode;
			}
		}
		#endregion // Node

		#region InitAppearance

		/// <summary>
		/// Initializes the appearance for this UIElement.
		/// </summary>
		/// <param name="appearance">Structure to initialize.</param>
		/// <param name="requestedProps">Specific properties being requested in the AppearanceData.</param>
		protected override void InitAppearance(ref AppearanceData appearance, ref AppearancePropFlags requestedProps)
		{
			Node.ResolveAppearance(ref appearance, ref requestedProps);
		}

		#endregion InitAppearance

		#region DrawBackColor

		/// <summary>
		/// Draws the background color.
		/// </summary>
		/// <param name="drawParams">Parameters for drawing.</param>
		protected override void DrawBackColor(ref UIElementDrawParams drawParams)
		{
			// No background is painted while the node's text is being edited.
			if (this.Node.IsEditing)
				return;

			UltraTree tree = this.Control as UltraTree;

			// The node background is painted only in full-row-select mode. Otherwise the
			// selectable area draws the node's own background.
			if (tree != null && tree.IsInFullRowSelectMode)
				base.DrawBackColor(ref drawParams);
		}

		#endregion // DrawBackColor

		#region DrawImageBackground

		/// <summary>
		/// Draws the background image if a background image has been specified
		/// for the uielement's control or any of the elements ancestors. Returns
		/// true if an image was drawn, otherwise returns false.
		/// </summary>
		/// <param name="drawParams">Parameters for drawing.</param>
		protected override void DrawImageBackground(ref UIElementDrawParams drawParams)
		{
			UltraTree tree = this.Control as UltraTree;

			if (tree != null && tree.IsInFullRowSelectMode)
				base.DrawImageBackground(ref drawParams);
		}

		#endregion // DrawImageBackground

		#region PositionChildElements

		/// <summary>
		/// Overridden. Positions the child elements of this UIElement.
		/// </summary>
		protected override void PositionChildElements()
		{
			UIElementsCollection elements = this.ChildElements;

			childElementsCollection = null;

			UltraTreeNode node = this.Node;

			// adjust the node's rect for the indent
			int indent = 0;

			if (node.Control != null)
				indent = node.Control.Indent;

			// Root level nodes are not indented unless the tree indents the root level.
			//
			if (null == node.Control || (node.IsRootLevelNode && !node.Control.ShouldIndentRootLevel))
				indent = 0;

			Rectangle r = this.Rect;

			int indentWidth;
			if (node.Control != null && node.Control.IsInFullRowSelectMode)
			{
				// the tree node's rect only represents the area just to the
				// right of the previous node area for fullrowselect mode
				// move the rect's X back the indent * level amount.
				indentWidth = 0;

				// In full-row-select mode the rect starts after the previous node area, so it is
				// moved back by the indent of the ancestor levels and shifted by the scroll
				// position. With Indent 20, Level 3 and no scroll, that is 20 * 2 = 40 pixels.
				if (node.Level > 1)
					indentWidth = node.Control.Indent * (node.Level - 1);

				// Account for the horizontal scroll position.
				// 
				indentWidth -= node.Control.ScrollbarControl.HScrollPosition;
				r.Offset( indentWidth, 0 );
				// Width calculation needs to be updated too.
				// 
				r.Width -= indentWidth;
			}

			// The root nodes should not have any indent in the OutlookExpress view style
			// because the indent is indented by the node children and not the node itself.
			//
			UltraTree tree = node.Control;
			// In this view style children carry the indentation, so the node itself gets none at
			// any level.
			if ( null != tree && tree.IsViewStyleOutlookExpress )
				indent = 0;

			if (indent > 0)
			{
				Rectangle indentRect = new Rectangle(0, 0, 0, 0);
		
				// the indent will start at the tree node's rect X,Y
				indentRect = r;

				// set the width to the indent
				indentRect.Width = indent;

				// subtract the indent width from the rect's width
				r.Width  -= indent;

				// adjust the left to start one tree node's indent further
				r.Offset(indent, 0);
			
				// only add the preNodeArea if it intersets the
				// tree's client rect
				if (indentRect.IntersectsWith(this.Parent.Rect))
				{
					// find an existing preNodeAreaElement
					PreNodeAreaUIElement preNodeAreaElement = (PreNodeAreaUIElement) UIElement.ExtractExistingElement(elements, typeof(PreNodeAreaUIElement), true);

					// if no existing element was found, allocate a new one
					if (null == preNodeAreaElement)
						preNodeAreaElement = new PreNodeAreaUIElement(this);

					// position the preNodeAreaElement
					preNodeAreaElement.Rect = indentRect;
						
					// make sure the node's row is added to the collection
					this.ChildElements.Add(preNodeAreaElement);
				}
			}

			// Add checkbox or optionbutton if node's style is checkbox or optionbutton.
			//
			if ( this.Node.IsStyleCheckBox || this.Node.IsStyleOptionButton )
			{
				Rectangle checkRect = new Rectangle( 0, 0, 0, 0 );

				checkRect = r;

				checkRect.X += 2;
				checkRect.Width = 13;
				checkRect.Height = 13;

				// No glyph element is created when its rect lies outside the parent's rect.
				if ( checkRect.IntersectsWith( this.Parent.Rect ) )
				{
					if ( this.Node.IsStyleOptionButton )
					{
						NodeOptionButtonUIElement optionBtn =
							(NodeOptionButtonUIElement)UIElement.ExtractExistingElement( 
							elements, typeof( NodeOptionButtonUIElement ), true );

						if ( null == optionBtn )
							optionBtn = new NodeOptionButtonUIElement( this );

						// Centers the 13-pixel glyph vertically and moves it down one pixel. For a
						// row 20 pixels high the offset is (20 - 13) / 2 + 1 = 4.
						checkRect.Y += ( r.Height - checkRect.Height ) / 2 + 1;

						optionBtn.Rect = checkRect;

						optionBtn.CheckState = this.Node.CheckedState;

						this.ChildElements.Add( optionBtn );
					}
					else
					{
						NodeCheckBoxUIElement checkBox = 
							(NodeCheckBoxUIElement)UIElement.ExtractExistingElement( 
							elements, typeof( NodeCheckBoxUIElement ), true );

						if ( null == checkBox )
							checkBox = new NodeCheckBoxUIElement( this );
						else 
							checkBox.ResetLeftButtonDown( );

						checkRect.Y += ( r.Height - checkRect.Height ) / 2 + 1;

						checkBox.Rect = checkRect;

						// ThreeState is only ever switched on here, never off, so a reused element
						// keeps the value set on it earlier.
						if ( this.Node.IsTriStateCheckBox )
							checkBox.ThreeState = true;

						checkBox.CheckState = this.Node.CheckedState;
						this.ChildElements.Add( checkBox );
					}
				}
			}

			// Check to see if check box space has to be reserved. If it is then adjust
			// the rect.
			//
			if ( this.Node.IsStyleCheckBox || this.Node.ReserveCheckBoxSpaceResolved || this.Node.IsStyleOptionButton )
			{
				// The same 16 pixels are taken whether a glyph is drawn or only space is reserved
				// for one. This keeps the selectable area of reserving nodes lined up with nodes
				// that do show a check box.
				r.Width -= 16;
				r.X += 16;
			}

			if (r.IntersectsWith(this.Parent.Rect))
			{
				// find an existing nodeSelectableAreaElement
				NodeSelectableAreaUIElement nodeSelectableAreaElement = (NodeSelectableAreaUIElement) UIElement.ExtractExistingElement(elements, typeof(NodeSelectableAreaUIElement), true);

				// if no existing element was found, allocate a new one
				if (null == nodeSelectableAreaElement)
					nodeSelectableAreaElement = new NodeSelectableAreaUIElement(this);

				// A reused element may belong to a different node, so it is pointed at this node
				// again.
				nodeSelectableAreaElement.InitializeNode(this.Node);

				// position the nodeSelectableAreaElement
				nodeSelectableAreaElement.Rect = r;
						
				// make sure the node is added to the collection
				this.ChildElements.Add(nodeSelectableAreaElement);
			}
		}

		#endregion PositionChildElements

		#region DrawsFocusRect

		/// <summary>
		/// Protected. Returns true if this UIElement is one that draws a focus rectangle 
		/// around itself when the control has the focus and the UIElement is selected. Most UIElements
		/// do not draw a focus rect since the focus is usually just on the Control and the selected
		/// item is drawn with a darker color or something similar that indicates selection rather
		/// than input focus.
		/// </summary>
		protected override bool DrawsFocusRect 
		{
			get
			{
				if (this.Control == null)
					return false;

				// change so that root level nodes get a rect too.
				UltraTree tree = this.Control as UltraTree;

				// only draw the row rect if the node
				// is active and the tree is in fullrowselect mode
				return this.Node.IsActive && tree.IsInFullRowSelectMode;
			}
		}

		#endregion DrawsFocusRect

		#region OnDoubleClick

		/// <summary>
		/// This is called from UIElement.PerformAction when the given action is DoubleClickHotSpot.
		/// Default implementation of that does nothing. Derived classes can override it to perform
		/// action in response to mouse clicking ona hot spot with double mouse clicks.
		/// </summary>
		/// <param name="adjustableArea">Indicates whether the action was perfromed on an adjustable area.</param>
		protected override void OnDoubleClick( bool adjustableArea )
		{
			// Any action related to the double clicking such as editing the node should
			// not occour if the node is disabled.
			//
			if ( ! this.Node.EnabledResolved )
			{
				// A disabled node gets only the base handling, so double-click actions such as
				// editing or expanding are skipped.
				base.OnDoubleClick( adjustableArea );
				return;
			}

			// Double-click handling, including the adjustable-area case, is passed on to the node.
			this.Node.ProcessDoubleClick( adjustableArea );
		}

		#endregion // OnDoubleClick

		#region Enabled

		/// <summary>
		/// Returns whether the element is enabled, as resolved by its node.
		/// </summary>
		public override bool Enabled 
		{
			get
			{
				if (Node == null)
					return false;

				return Node.EnabledResolved;
			}
		}

		#endregion // Enabled

		#region ContinueDescendantSearch

		/// <summary>
		/// Meant to be overriden. This is called from UIElement.PerformAction and 
		/// UIElement.GetDescendant when the element at a particular coordinate
		/// is being searched for. Derived classes can override this to further
		/// narrow the search.
		/// </summary>
		/// <param name="type">UIElement decendant type.</param>
		/// <param name="contexts">The contexts in the contexts array must match for the
		/// decendants that have a non-null context of specified 'type'. If a node is
		/// among the contexts, it must be this element's node.</param>
		/// <returns>True if the search should continue into this element.</returns>
		protected override bool ContinueDescendantSearch( Type type, object[] contexts )
		{
			// No contexts means there is nothing to narrow by, so the search goes on.
			if ( null == contexts )
				return true;

			for ( int i = 0; i < contexts.Length; i ++ )
			{
				// The first node found among the contexts decides the result. Contexts after it
				// are not looked at.
				if ( contexts[i] is UltraTreeNode )
					return this.Node == (UltraTreeNode)contexts[i];
			}

			return true;
		}

		#endregion // ContinueDescendantSearch

		#region IsAccessibleElement
		/// <summary>
		/// Returns boolean flag indicating whether the element is one for which an AccessibleObject can be created.
		/// </summary>
		public override bool IsAccessibleElement
		{
			get { return true;}
		}
		#endregion IsAccessibleElement

		#region AccessibilityInstance
		/// <summary>
		/// Gets the AccessibleObject associated with the UIElement
		/// </summary>
		public override System.Windows.Forms.AccessibleObject AccessibilityInstance
		{
			get { return this.Node.AccessibilityObject; }
		}
		#endregion AccessibilityInstance
	}

	#endregion TreeNodeUIElement Class

	#region TreeUtils Class

	/// <summary>
	/// Internal utilities class used by tree control. Eg., this class is used by
	/// the column chooser dropdown.
	/// </summary>
	internal class TreeUtils
	{
		#region Utils Methods

		#region HasChapteredColumns

		internal static bool HasChapteredColumns( System.ComponentModel.PropertyDescriptorCollection props )
		{
			foreach ( System.ComponentModel.PropertyDescriptor prop in props )
				if ( IsChaptered( prop ) )
					return true;

			return false;
		}

		#endregion // HasChapteredColumns

		#region HasNonChapteredColumns

		internal static bool HasNonChapteredColumns( System.ComponentModel.PropertyDescriptorCollection props )
		{
			foreach ( System.ComponentModel.PropertyDescriptor prop in props )
				if ( ! IsChaptered( prop ) )
					return true;

			return false;
		}

		#endregion // HasNonChapteredColumns

		#region IsChaptered

		internal static bool IsChaptered( System.ComponentModel.PropertyDescriptor prop )
		{
			// Properties of a list type count as chaptered child data, but arrays do not, even
			// though arrays also implement IList.
			return typeof( System.Collections.IList ).IsAssignableFrom( prop.PropertyType ) &&
				! typeof( Array ).IsAssignableFrom( prop.PropertyType );
		}

		#endregion // IsChaptered

		#region GenerateColumnSet

		/// <summary>
		/// Every property becomes a column in the one set, chaptered ones included, and they keep
		/// the descriptor collection's order.
		/// </summary>
		internal static UltraTreeColumnSet GenerateColumnSet( PropertyDescriptorCollection props )
		{
			// To preserve backward compatibility, generate just one column set
			// that contains all the columns.
			//
			UltraTreeColumnSet columnSet = new UltraTreeColumnSet( true );
			foreach ( PropertyDescriptor prop in props )
			{
				UltraTreeNodeColumn column = GenerateColumn( prop );
				columnSet.Columns.Add( column );
			}
			return columnSet;
		}

		#endregion // GenerateColumnSet

		#region GenerateColumn

		internal static UltraTreeNodeColumn GenerateColumn( PropertyDescriptor prop )
		{
			return GenerateColumn( prop, null );
		}

		#endregion // GenerateColumn

		#region GenerateColumn

		internal static UltraTreeNodeColumn GenerateColumn( PropertyDescriptor prop, UltraTreeNodeColumn column )
		{
			// A column that is passed in keeps its identity, but its key is replaced by the
			// property name.
			if ( null == column )
				column = new UltraTreeNodeColumn( prop.Name );
			else
				column.Key = prop.Name;
			column.DataType = prop.PropertyType;

			if ( IsChaptered( prop ) )
			{
				// Only ever set to true here, so a reused column that is already chaptered stays
				// chaptered.
				column.IsChaptered = true;
			}

			return column;
		}

		#endregion // GenerateColumn 

		#region IsControlKeyDown

		internal static bool IsControlKeyDown
		{
			get
			{
				// Masks out the Control bit, so the test is true whether or not other modifier
				// keys are also held.
				return ( System.Windows.Forms.Control.ModifierKeys & Keys.Control ) == Keys.Control;
			}
		}

		#endregion // IsControlKeyDown

		#region GetObjectForRowComparision

		internal static object GetObjectForRowComparision( object listObject )
		{
			// Different DataRowView objects can wrap the same DataRow, so rows are compared
			// through the underlying row instead of the view.
			System.Data.DataRowView rowView = listObject as System.Data.DataRowView;
			if ( null != rowView )
				return rowView.Row;

			return listObject;
		}

		#endregion // GetObjectForRowComparision
        
		#endregion // Utils Methods
	}

	#endregion // TreeUtils Class
}
namespace Infragistics.Win.UltraWinTree.Design
{
    #region UltraTreeColumnSetTypeEditor

    internal class UltraTreeColumnSetTypeEditor : Infragistics.Shared.UITypeEditorListBase
    {
        #region ColumnSetItem

        private class ColumnSetItem
        {
            private UltraTreeColumnSet columnSet;

            internal ColumnSetItem(UltraTreeColumnSet columnSet)
            {
                this.columnSet = columnSet;
            }
            internal UltraTreeColumnSet ColumnSet
            {
                get { return this.columnSet; }
            }

            public override string ToString()
            {
                // A null set is the "none" entry at the top of an Override's list.
                if (this.columnSet == null)
                    return Infragistics.Shared.SR.GetString("LDR_None");

                return this.columnSet.ToString();
            }
        }
        #endregion //ColumnSetItem

        #region GetListItems
        protected override object[] GetListItems(ITypeDescriptorContext context, IServiceProvider provider,
                object value, ref object currentEntry)
        {
            UltraTreeColumnSettings v = null;
            bool isOverride = false;

            if (context != null)
            {
                if (context.Instance is UltraTreeColumnSettings)
                    v = context.Instance as UltraTreeColumnSettings;
                else if (context.Instance is Infragistics.Win.UltraWinTree.Override)
                {
                    isOverride = true;
                    Infragistics.Win.UltraWinTree.Override over = (Infragistics.Win.UltraWinTree.Override)context.Instance;
                    if (over.Control != null)
                        v = over.Control.ColumnSettings;
                }
            }

            if (v != null)
            {
                object[] all = v.ColumnSets.All;
                // For an Override the list starts with a "none" entry, so every column set moves
                // down one slot. With 3 sets the list holds 4 items, and the set at index 1 maps
                // to items[2].
                int offset = isOverride ? 1 : 0;
                int len = all.Length;
                if (isOverride)
                    len++;

                ColumnSetItem[] items = new ColumnSetItem[len];

                if (isOverride)
                    items[0] = new ColumnSetItem(null);

                for (int i = 0; i < all.Length; i++)
                    items[i + offset] = new ColumnSetItem((UltraTreeColumnSet)all[i]);

                // If the current value is not one of the sets, an Override shows the "none" entry
                // and column settings show no selection.
                int foundIndex = System.Array.IndexOf(all, value);
                if (foundIndex >= 0)
                    currentEntry = items[foundIndex + offset];
                else if (isOverride)
                    currentEntry = items[0];
                else
                    currentEntry = null;

                return items;
            }

            // Returned when there is no context, or the instance gives no column settings to list
            // from.
            return null;
        }
        #endregion //GetListItems

        #region ValidateEditItem

        protected override object ValidateEditItem(ITypeDescriptorContext context, IServiceProvider provider,
                            object value, object  selectedEntry)
        {
            if (selectedEntry is ColumnSetItem)
                return ((ColumnSetItem)selectedEntry).ColumnSet;

            return value;
        }

        #endregion //ValidateEditItem
    }

    #endregion // UltraTreeColumnSetTypeEditor

    #region UltraTreeNodeTextColumnTypeEditor
    internal class UltraTreeNodeTextColumnTypeEditor : Infragistics.Shared.UITypeEditorListBase
    {
        #region ColumnItem

        private class ColumnItem
        {
            private UltraTreeNodeColumn column;

            internal ColumnItem(UltraTreeNodeColumn column)
            {
                this.column = column;
            }

            internal UltraTreeNodeColumn Column
            {
                get { return this.column; }
            }

            public override string ToString()
            {
                // A null column is the "none" entry, which always sits at index 0.
                if (this.column == null)
                    return Infragistics.Shared.SR.GetString("LDR_None");

                return this.column.ToString();
            }
        }

        #endregion //ColumnItem

        #region GetListItems
        protected override object[] GetListItems(ITypeDescriptorContext context, IServiceProvider provider,
                object value, ref object currentEntry)
        {
            if (context != null)
            {
                if (context.Instance is UltraTreeColumnSet)
                {
                    UltraTreeColumnSet v = context.Instance as UltraTreeColumnSet;
                    object[] all = v.Columns.All;

                    ColumnItem[] items = new ColumnItem[all.Length + 1];

                    items[0] = new ColumnItem(null);

                    for (int i = 0; i < all.Length; i++)
                        items[i + 1] = new ColumnItem((UltraTreeNodeColumn)all[i]);

                    // Item 0 is the "none" entry, so an index of -1 selects it and column 0
                    // selects items[1].
                    int foundIndex = v.NodeTextColumnIndex + 1;
                    if (foundIndex >= 0)
                        currentEntry = items[foundIndex];

                    return items;
                }
            }

            return null;
        }
        #endregion //GetListItems

        #region ValidateEditItem

        protected override object ValidateEditItem(ITypeDescriptorContext context, IServiceProvider provider,
                            object value, object selectedEntry)
        {
            if (selectedEntry is ColumnItem)
                return ((ColumnItem)selectedEntry).Column;

            return value;
        }

        #endregion //ValidateEditItem
    }
    #endregion //UltraTreeNodeTextColumnTypeEditor

    #region TreeNodeColumnsCollectionEditor
    /// <summary>
    /// Works around bug in CollectionEditor where it doesn't refresh property box 
    /// while adding a new item to the collection (it doesn't until you close editor and 
    /// reopen it).
    /// </summary>
    internal class TreeNodeColumnsCollectionEditor : System.ComponentModel.Design.CollectionEditor
    {
        #region SetColumnKeyCallback Delegate

        private delegate void SetColumnKeyCallback( UltraTreeNodeColumn column );

        #endregion // SetColumnKeyCallback Delegate

        private TreeColumnsCollection columns;
        private int itemRemoveRequestCount;
        private CollectionForm form = null;

        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="type">Collection type</param>
        public TreeNodeColumnsCollectionEditor(System.Type type)
            : base(type)
        {
        }

        /// <summary>
        /// Overrides EditValue
        /// </summary>
        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            // The collection is held only for the length of the edit. CreateInstance and the
            // deferred key callback read it, and it is cleared once the dialog returns.
            columns = (TreeColumnsCollection)value;
            itemRemoveRequestCount = 0;
            object returnValue = base.EditValue(context, provider, value);
            columns = null;

            return returnValue;
        }

        /// <summary>
        /// Override CreateInstance to initialize new column's key
        /// </summary>
        /// <param name="type">Type of new object</param>
        protected override object CreateInstance(Type type)
        {
            object value = base.CreateInstance(type);

            //  After new item is added to a column collection, the column's
            //  key is set. A key value is required to add a column and this
            //  keeps the CollectionEditor from barfing because the key is 
            //  unitialized. 
            //
            //  A problem is that the key isn't set right away because
            //  the TreeColumnsCollection's InitializeItem method has not 
            //  been called at this point (or won't be until later). 

            //  If items were removed, wait for those changes to take effect before 
            //  setting the key (but call BeginInvoke on the form to avoid optimization where operations that
            //  cancel out each other (like add/remove) aren't done at all          
            if (itemRemoveRequestCount > 0)
                ((System.Windows.Forms.Control)form).BeginInvoke(new SetColumnKeyCallback(OnInitializeColumnKey), new object[] { value });
            else
            {
                // If no items were removed, generate a new key
                ((UltraTreeNodeColumn)value).Key = GetUniqueColumnKey(columns);
            }

            // Only removals since the last add count, so the counter starts again after each new
            // instance.
            itemRemoveRequestCount = 0;

            return value;
        }

        /// <summary>
        /// Update CanRemoveInstance to determine if items need to be removed
        /// from the collection.
        /// </summary>
        protected override bool CanRemoveInstance(object value)
        {
            if (base.CanRemoveInstance(value))
            {
                itemRemoveRequestCount++;
                return true;
            }
            return false;
        }

        /// <summary>
        /// Update DestroyInstance because the selected item(s) are
        /// removed there
        /// </summary>
        protected override void DestroyInstance(object value)
        {
            // Pairs with the increment in CanRemoveInstance, so the counter tracks removals that
            // were approved but not yet carried out.
            itemRemoveRequestCount--;
            // The column is taken out of the bound collection here, before the base class disposes
            // it.
            columns.Remove((UltraTreeNodeColumn)value);
            base.DestroyInstance(value);
        }
        protected override CollectionForm CreateCollectionForm()
        {
            // Kept so that a deferred key assignment can be posted to the editor form's message
            // queue.
            form = base.CreateCollectionForm();
            return form;
        }

        private static string GetUniqueColumnKey(TreeColumnsCollection columns)
        {
            int idx = 1;
            string basename = "Column ";

            // append an increasing numeral to the base name
            //  until the newly composed name is unique
            while (columns.Exists(basename + (idx++).ToString()))
                continue;

            // The post-increment in the loop leaves idx one past the first free number, so it is
            // stepped back here. With "Column 1" and "Column 2" taken, the loop tests 1, 2 and 3,
            // stops with idx at 4, and this returns "Column 3".
            return basename + (--idx).ToString();
        }

        private void OnInitializeColumnKey(UltraTreeNodeColumn column)
        {
            if (column != null)
                column.Key = GetUniqueColumnKey(this.columns);
        }
    }
    #endregion //TreeNodeColumnsCollectionEditor
    #region TreeColumnSetsCollectionEditor
    internal class TreeColumnSetsCollectionEditor : KeyedSubObjectsCollectionBase.KeyedSubObjectsCollectionEditor
    {
        /// <summary>
        /// Constructor
        /// </summary>
        /// <param name="type">Collection type</param>
        public TreeColumnSetsCollectionEditor(System.Type type)
            : base(type)
        {
        }

        /// <summary>
        /// Suppresses property change notifications of the tree while the column sets are edited.
        /// </summary>
        public override object EditValue(ITypeDescriptorContext context, IServiceProvider provider, object value)
        {
            ColumnSetsCollection columnSets = value as ColumnSetsCollection;
            UltraTree tree = columnSets == null ? null : columnSets.Control;
            bool oldVal = false;

            if (tree != null)
            {
                // The earlier value is saved and restored in the finally block, so a nested edit,
                // or an exception thrown during the edit, leaves the flag as it was before.
                oldVal = tree.preventPropChangeNotification;
                tree.preventPropChangeNotification = true;
            }

            try
            {
                return base.EditValue(context, provider, value);
            }
            finally
            {
                if (tree != null)
                {
                    tree.preventPropChangeNotification = oldVal;
                }
            }
        }
    }

    #endregion  //TreeColumnSetsCollectionEditor

} // namespace Infragistics.Win.UltraWinTree.Design
namespace Infragistics.Win.UltraWinTree
{
	#region UltraLicenseAttribute
	[AttributeUsage(AttributeTargets.Class)]
	internal sealed class UltraLicenseAttribute : UltraLicenseBaseAttribute
	{
		private static UltraProductInfoBase[] products = null;

		internal UltraLicenseAttribute(string componentName) : base(componentName)
		{
		}

		public override UltraProductInfoBase[] GetLicensedWithProducts()
		{
			return products;
		}

		static UltraLicenseAttribute()
		{
			// Filled once by the static constructor, and shared by every instance of the
			// attribute.
			products = new UltraProductInfoBase[] {
													  new UltraProductInfo( "NetAdvantage 2005 Vol. 3", "Infragistics.NET.Advantage", "8414", new Guid(0x2353eda0, 0x6995, 0x4113, 0x80, 0x7f, 0x9e, 0xb2, 0xd7, 0xe3, 0x16, 0x49), true, 5, 3 )  }
				;
		}
	}
	#endregion //UltraLicenseAttribute
}
