#region Using directives

using System;
using System.ComponentModel;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeColumnMoved event.
	/// </summary>
	/// <seealso cref="UltraTree.AfterColumnMoved"/>
	/// <seealso cref="UltraTree.BeforeColumnMoved"/>
	public class BeforeColumnMovedEventArgs : CancelEventArgs
	{
		/// <summary>
		/// The column must not be null; the constructor throws ArgumentNullException for null.
		/// </summary>
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="BeforeColumnMovedEventArgs"/> class. 
		/// </summary>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> that is being moved.</param>
		public BeforeColumnMovedEventArgs( UltraTreeNodeColumn column ) 
		{
			// This throws without naming the parameter.
			if ( null == column )
				throw new ArgumentNullException();

			this.column = column;
		}

        /// <summary>
		/// Returns the <see cref="UltraTreeNodeColumn"/> that is being moved.
		/// </summary>
		public UltraTreeNodeColumn Column { get { return this.column; } }
	}
}
