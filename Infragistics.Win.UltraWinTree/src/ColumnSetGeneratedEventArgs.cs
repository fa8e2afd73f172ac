#region Using directives

using System;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the ColumnSetGenerated event.
	/// </summary>
	/// <seealso cref="UltraTree.ColumnSetGenerated"/>
	public class ColumnSetGeneratedEventArgs : System.EventArgs
	{
		/// <summary>
		/// Read-only reference to the generated column set; null is not rejected.
		/// </summary>
		private UltraTreeColumnSet columnSet = null;

        /// <summary>
		/// Initializes a new instance of the <see cref="ColumnSetGeneratedEventArgs"/> class. 
		/// </summary>
		/// <param name="columnSet">The <see cref="UltraTreeColumnSet"/> that was generated.</param>
		public ColumnSetGeneratedEventArgs( UltraTreeColumnSet columnSet ) 
		{
			this.columnSet = columnSet;
		}

        /// <summary>
        /// Return the <see cref="UltraTreeColumnSet"/> that was generated.
        /// </summary>
		public UltraTreeColumnSet ColumnSet { get { return this.columnSet; } }
	}
}
