/*
 * Identifies a cell by its node, its display column and its data column. Ordering through
 * IComparable compares only the display column's Index, so cells of different nodes in the same
 * display column compare as equal.
 */
using System;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Identifies a cell by its node, display column and data column.
	/// </summary>
	internal class LightweightCell : IComparable
	{
		private UltraTreeNode node = null;
		private UltraTreeNodeColumn displayColumn = null;
		private UltraTreeNodeColumn dataColumn = null;

		internal LightweightCell( UltraTreeNode node, UltraTreeNodeColumn displayColumn, UltraTreeNodeColumn dataColumn )
		{
			this.node = node;
			this.displayColumn = displayColumn;
			this.dataColumn = dataColumn;
		}

		public UltraTreeNode Node
		{
			get { return this.node; }
		}

		public UltraTreeNodeColumn DisplayColumn
		{
			get { return this.displayColumn; }
		}

		public UltraTreeNodeColumn DataColumn
		{
			get { return this.dataColumn; }
		}

		int IComparable.CompareTo( object obj )
		{
			LightweightCell other = obj as LightweightCell;

			if ( other == this )
				return 0;

			// An argument that is not a LightweightCell, including null, also compares as 0
			// because it skips this branch.
			if ( other != null )
				return this.DisplayColumn.Index.CompareTo( other.DisplayColumn.Index );

			return 0;
		}

		public override string ToString()
		{
			return base.ToString();
		}
	}
}
