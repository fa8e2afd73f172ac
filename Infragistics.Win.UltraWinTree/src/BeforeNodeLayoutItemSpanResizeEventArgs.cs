#region Using directives

using System;
using System.ComponentModel;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeNodeLayoutItemSpanResize event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeNodeLayoutItemSpanResize"/>
	public class BeforeNodeLayoutItemSpanResizeEventArgs : CancelEventArgs
	{
		/// <summary>
		/// A null node means the label part's span is being resized; Cell then returns null.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="BeforeNodeLayoutItemSpanResizeEventArgs"/> class.
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell being resized. Will be null if the layout item being resized is the label part of the node.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell being resized. Will never be null.</param>
		public BeforeNodeLayoutItemSpanResizeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) 
		{
			// The column is required in every case, including a label resize.
			if ( null == column )
				throw new ArgumentNullException();

			this.node = node;
			this.column = column;
		}

        /// <summary>
        /// Returns the <see cref="UltraTreeNodeColumn"/> associated with the item that is going to be resized.
        /// </summary>
		public UltraTreeNodeColumn Column { get { return this.column; } }

        /// <summary>
        /// Returns the <see cref="UltraTreeNode"/> associated with the cell being resized. If <see cref="IsLabel"/> is true, returns null and vice-versa.
        /// </summary>
		public UltraTreeNode Node { get { return this.node; } }

        /// <summary>
        /// Returns the <see cref="UltraTreeNodeCell"/> object associated with the cell being resized.
        /// </summary>
		public UltraTreeNodeCell Cell 
		{
			get 
			{
				// For a label resize no cell exists, so this returns null instead of indexing the
				// node's cells.
				if ( null == this.node )
					return null;
				else
					return this.node.Cells[ this.column ];
			}
		}

        /// <summary>
        /// Returns true if the layout item being resized is the label part of the node.
        /// </summary>
		public bool IsLabel { get { return !this.IsCell; } }

        /// <summary>
        /// Returns true if the layout item being resized is a cell.
        /// </summary>
		public bool IsCell { get { return ( null == this.node ) ? false : true; } }
	}
}
