#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterColumnMoved event.
	/// </summary>
	/// <seealso cref="UltraTree.AfterColumnMoved"/>
	/// <seealso cref="UltraTree.BeforeColumnMoved"/>
	public class AfterColumnMovedEventArgs : System.EventArgs
	{
		/// <summary>
		/// The column is never null after construction because the constructor rejects null.
		/// </summary>
		private UltraTreeNodeColumn column = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="AfterColumnMovedEventArgs"/> class. 
		/// </summary>
		/// <param name="column">The <see cref="UltraTreeNodeColumn"/> that was moved.</param>
		public AfterColumnMovedEventArgs( UltraTreeNodeColumn column ) 
		{
			// This throws without naming the parameter.
			if ( null == column )
				throw new ArgumentNullException();

			this.column = column;
		}
		
        /// <summary>
        /// Returns the <see cref="UltraTreeNodeColumn"/> that was moved
        /// </summary>
		public UltraTreeNodeColumn Column { get { return this.column; } }
	}
}
