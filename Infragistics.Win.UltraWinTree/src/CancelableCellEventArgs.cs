#region Using directives

using System.ComponentModel;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Base class for cancelable cell events.
	/// </summary>
	/// <seealso cref="CancelEventArgs"/>
	public abstract class CancelableCellEventArgs : CancelEventArgs
	{
		/// <summary>
		/// Neither value is checked for null here, unlike the resize event arguments.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="CancelableCellEventArgs"/> class. 
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell for this event.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the cell for this event.</param>
		public CancelableCellEventArgs( UltraTreeNode node, UltraTreeNodeColumn column ) 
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
				// Both node and column must be set to find a cell; if either is null, the result
				// is null instead of an exception.
				if ( null == this.node || null == this.column )
					return null;
				else
					return this.node.Cells[ this.column ];
			}
		}
	}
}
