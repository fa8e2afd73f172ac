#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterNodeLayoutItemSpanResize event.
	/// </summary>
	/// <seealso cref="UltraTree.AfterNodeLayoutItemSpanResize"/>
	public class AfterNodeLayoutItemSpanResizeEventArgs : EventArgs
	{
		/// <summary>
		/// A null node marks a label resize; IsLabel is derived from this field alone.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instanced of the <see cref="AfterNodeLayoutItemSpanResizeEventArgs"/> class. 
		/// </summary>
		/// <param name="node">Owning node of the cell that was resized. Can be null. If null, then the resize applies to the label area.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> that the cell being resized belongs to.</param>
		public AfterNodeLayoutItemSpanResizeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) 
		{
			// This throws with the parameter name, while the before-event throws without one.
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
				// The cell is looked up on each access rather than stored.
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
