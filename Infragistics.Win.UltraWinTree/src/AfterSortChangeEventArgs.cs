#region Using directives

using System;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterSortChange event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeSortChange"/>
	/// <seealso cref="UltraTree.AfterSortChange"/>
	/// <seealso cref="BeforeSortChangeEventArgs"/>
	public class AfterSortChangeEventArgs : EventArgs
	{
		/// <summary>
		/// Holds the columns sorted before the change, so handlers can compare the old order with
		/// the current one.
		/// </summary>
		private SortedColumnsCollection sortedColumns = null;

        /// <summary>
		/// Constructor for the AfterSortChangeEventArgs class.
		/// </summary>
		/// <param name="sortedColumns"><see cref="SortedColumnsCollection"/> containing the <see cref="UltraTreeNodeColumn"/> that were sorted prior to this operation.</param>
		public AfterSortChangeEventArgs( SortedColumnsCollection sortedColumns )
		{
			// Stored as given; null is not rejected.
			this.sortedColumns = sortedColumns;
		}

        /// <summary>
		/// Returns the <see cref="SortedColumnsCollection"/> containing the <see cref="UltraTreeNodeColumn"/> associated with the <see cref="UltraTreeNode"/> collections prior to this operation.
		/// </summary>
		public SortedColumnsCollection OriginalSortedColumns { get { return this.sortedColumns; } }
	}
}
