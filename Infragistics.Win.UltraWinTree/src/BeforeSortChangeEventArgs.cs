#region Using directives

using System.ComponentModel;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeSortChange event.
	/// </summary>
	/// <seealso cref="UltraTree.BeforeSortChange"/>
	/// <seealso cref="UltraTree.AfterSortChange"/>
	/// <seealso cref="AfterSortChangeEventArgs"/>
	public class BeforeSortChangeEventArgs : CancelEventArgs
	{
		/// <summary>
		/// Read-only, so handlers can inspect the sort but cannot replace the collection.
		/// </summary>
		private SortedColumnsCollection sortedColumns = null;

        /// <summary>
		/// Constructor for the BeforeSortChangeEventArgs class.
		/// </summary>
		/// <param name="sortedColumns"><see cref="SortedColumnsCollection"/> containing the <see cref="UltraTreeNodeColumn"/> that are sorted prior to this operation.</param>
		public BeforeSortChangeEventArgs( SortedColumnsCollection sortedColumns )
		{
			// Null is stored unchecked.
			this.sortedColumns = sortedColumns;
		}

        /// <summary>
		/// Returns the <see cref="SortedColumnsCollection"/> object associated with this operation.
		/// </summary>
		public SortedColumnsCollection SortedColumns { get { return this.sortedColumns; } }
	}
}
