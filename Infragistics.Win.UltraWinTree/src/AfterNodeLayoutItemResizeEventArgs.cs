#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterNodeLayoutItemResize event.
	/// </summary>
	/// <seealso cref="UltraTree.AfterNodeLayoutItemResize"/>
	public class AfterNodeLayoutItemResizeEventArgs : EventArgs
	{
		/// <summary>
		/// A null node means the label area is being resized; IsLabel and IsCell depend on that.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instanced of the <see cref="AfterNodeLayoutItemResizeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">Owning node of the cell that was resized. Can be null. If null, then the resize applies to the label area.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> that the cell being resized belongs to.</param>
		public AfterNodeLayoutItemResizeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) 
		{
			// The column is required even for a label resize; only node may be null.
			if ( null == column )
				throw new ArgumentNullException( "column" );

			this.node = node;
			this.column = column;
		}

        /// <summary>
        /// Returns the <see cref="UltraTreeNodeColumn"/> associated with the item that was resized.
        /// </summary>
		public UltraTreeNodeColumn Column { get { return this.column; } }

        /// <summary>
        /// Returns the <see cref="UltraTreeNodeCell"/> object associated with the cell that was resized.
        /// </summary>
		public UltraTreeNodeCell Cell
		{
			get 
			{ 
				// Returns null for a label resize; otherwise the cell is looked up by column on
				// the node.
				if ( null != this.node )
					return this.node.Cells[ this.column ];
				else
					return null;
			}
		}

        /// <summary>
        /// Returns true if the layout item being resized is the label area of a node.
        /// </summary>
		public bool IsLabel { get { return null == this.node; } }

        /// <summary>
        /// Returns true if the layout item being resized is a cell of a node.
        /// </summary>
		public bool IsCell { get { return !this.IsLabel; } }
	}
}
