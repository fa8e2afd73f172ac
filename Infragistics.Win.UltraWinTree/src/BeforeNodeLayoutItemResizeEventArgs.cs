#region Using directives

using System;
using System.ComponentModel;
using System.Drawing;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeNodeLayoutItemResize event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeNodeLayoutItemResize"/>
	public class BeforeNodeLayoutItemResizeEventArgs : CancelEventArgs
	{
		/// <summary>
		/// A null node marks a label resize, just as in the after-event.
		/// </summary>
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn column = null;
		/// <summary>
		/// Both sizes start empty but are always overwritten by the constructor.
		/// </summary>
		private Size originalSize = Size.Empty;
		private Size newSize = Size.Empty;

        /// <summary>
		/// Initializes a new instance of the <see cref="BeforeNodeLayoutItemResizeEventArgs"/> class.
		/// </summary>
		/// <param name="node">The <see cref="UltraTreeNode"/> associated with the cell being resized. Null if the layout item being resized is the label area.</param>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> associated with the item that is being resized.</param>
		/// <param name="originalSize">The original <see cref="Size"/> of the item being resized.</param>
		/// <param name="newSize">The new <see cref="Size"/> of the item being resized.</param>
		public BeforeNodeLayoutItemResizeEventArgs( UltraTreeNode node, UltraTreeNodeColumn column, Size originalSize, Size newSize ) 
		{
			// Unlike the after-event, this throws without naming the parameter.
			if ( null == column )
				throw new ArgumentNullException();

			this.node = node;
			this.column = column;
			// Neither size passed in is range-checked here; only the NewSize setter rejects
			// negative values.
			this.newSize = newSize;
			this.originalSize = originalSize;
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
				// No cell exists for a label resize, so null is returned.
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

        /// <summary>
        /// The original <see cref="Size"/> of the item being resized.
        /// </summary>
		public Size OriginalSize { get { return this.originalSize; } }

        /// <summary>
		/// Gets/sets the <see cref="Size"/> to which the item being resized will be set. May be different than the original requested size e.g., if the item being resized has a minimum size. The size in the <see cref="NewSize"/> property may not be smaller than the minimum size requested by the node layout.
		/// </summary>
		public Size NewSize 
		{ 
			get { return this.newSize; } 
			set 
			{ 
				// A zero width or height is allowed; only negative values throw. For example (0,
				// 10) is accepted and (-1, 10) throws.
				if ( value.Width < 0 || value.Height < 0 )
					throw new ArgumentOutOfRangeException( "NewSize" );
				else
					this.newSize = value;
			} 
		}
	}
}
