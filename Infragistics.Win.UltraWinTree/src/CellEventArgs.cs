#region Using directives

using System;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Base class for cell events.
	/// </summary>
	/// <seealso cref="System.EventArgs"/>
	public abstract class CellEventArgs : EventArgs
	{
		/// <summary>
		/// As in CancelableCellEventArgs, node and column may both be null.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="CellEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public CellEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) 
		{
			this.node = node;
			this.column = column;
		}
        
        /// <summary>
        /// Returns the <see cref="UltraTreeNode"/> associated with the cell for this event.
        /// </summary>
		public UltraTreeNode Node { get { return this.node; } }
        
        /// <summary>
        /// Returns the <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.
        /// </summary>
		public UltraTreeNodeColumn Column { get { return this.column; } }

		/// <summary>
		/// Returns the <see cref="UltraTreeNodeCell"/> object associated with cell
		/// </summary>
		public UltraTreeNodeCell Cell 
		{
			get 
			{ 
				// Without this null check, the indexer would be called on a null node or with a
				// null column.
				if ( null == this.node || null == this.column )
					return null;
				else
					return this.node.Cells[ this.column ];
			}
		}
	}
}
