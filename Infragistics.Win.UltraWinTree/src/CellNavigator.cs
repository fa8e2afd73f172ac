/*
 * Finds the cells next to a node's cells in each direction, and works out where the tree's active
 * cell sits. Each property builds a CellNavigationManager for a node and a direction, calls
 * Process, then compares ActiveCellIndex with IndexOfFirst and IndexOfLast. When the active cell
 * is at the end of the node's list, the same manager is re-initialized for a neighbouring visible
 * node and its element 0 is taken. Process must run after each construction or Initialize and
 * before any index is read. The tree control is taken from the node once, in the constructor.
 */
using System;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Determines the cells adjacent to the cells of a node.
	/// </summary>
	internal class CellNavigator
	{
		private UltraTreeNode node = null;
		/// <summary>
		/// Captured once at construction, so the active-cell checks use the tree the node belonged
		/// to at that moment.
		/// </summary>
		private UltraTree treeControl = null;

		internal CellNavigator( UltraTreeNode node )
		{
			this.node = node;
			this.treeControl = node.Control;

			// A node whose Control is null is rejected here, so every property below can use
			// treeControl without a null check.
			if ( this.treeControl == null )
				throw new ArgumentNullException( "CellNavigator instance created with null UltraTree - no can do" );
		}

		public LightweightCell NextCell
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.Next );

				// An empty list means the node offers nothing in this direction, so the property
				// returns null before processing.
				if ( manager.IsEmpty )
					return null;

				manager.Process();

				int index = manager.ActiveCellIndex;

				// An active index below IndexOfFirst returns null instead of moving on to another
				// node.
				if ( index < manager.IndexOfFirst )
					return null;

				// With IndexOfFirst 0 and IndexOfLast 3, an active index of 1 returns manager[2].
				// An index of 3 falls through to the neighbouring node.
				if ( index < manager.IndexOfLast )
					return manager[index + 1] as LightweightCell;

				UltraTreeNode nextNode = this.node.GetNextVisibleNode( false );

				if ( nextNode != null )
				{
					// The manager is reused: Initialize rebinds it to the next node with direction
					// First, and Process must run again before element 0 is read.
					manager.Initialize( nextNode, NavigationDirection.First );
					manager.Process();

					if ( !manager.IsEmpty )
						return manager[0] as LightweightCell;

					return null;
				}

				return null;
			}
		}

		public LightweightCell PreviousCell
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.Previous );

				if ( manager.IsEmpty )
					return null;

				manager.Process();

				int index = manager.ActiveCellIndex;

				if ( index < manager.IndexOfFirst )
					return null;

				if ( index < manager.IndexOfLast )
					return manager[index + 1] as LightweightCell;

				UltraTreeNode previousNode = this.node.GetPrevVisibleNode( false );

				if ( previousNode != null )
				{
					// The previous node is processed with direction Last, and the cell returned is
					// element 0 of that list.
					manager.Initialize( previousNode, NavigationDirection.Last );
					manager.Process();

					if ( !manager.IsEmpty )
						return manager[0] as LightweightCell;

					return null;
				}

				return null;
			}
		}

		public LightweightCell FirstCellInNode
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.First );

				if ( manager.IsEmpty )
					return null;

				manager.Process();

				// IsEmpty is tested again after Process, so element 0 is read only from a
				// non-empty processed list.
				if ( !manager.IsEmpty )
					return manager[0] as LightweightCell;

				return null;
			}
		}

		public LightweightCell LastCellInNode
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.Last );

				if ( manager.IsEmpty )
					return null;

				manager.Process();

				if ( !manager.IsEmpty )
					return manager[0] as LightweightCell;

				return null;
			}
		}

		public bool IsFirstCellInNodeActive
		{
			get
			{
				if ( this.treeControl.HasActiveCell )
				{
					UltraTreeNode activeNode = this.treeControl.ActiveNode;
					UltraTreeNodeColumn activeColumn = this.treeControl.ActiveCellColumn;
					LightweightCell firstCell = this.FirstCellInNode;

					// A match needs the same data column and node as the active cell. The display
					// column is not compared.
					return firstCell != null && firstCell.DataColumn == activeColumn && firstCell.Node == activeNode;
				}

				return false;
			}
		}

		public bool IsLastCellInNodeActive
		{
			get
			{
				if ( this.treeControl.HasActiveCell )
				{
					UltraTreeNode activeNode = this.treeControl.ActiveNode;
					UltraTreeNodeColumn activeColumn = this.treeControl.ActiveCellColumn;
					LightweightCell lastCell = this.LastCellInNode;

					return lastCell != null && lastCell.DataColumn == activeColumn && lastCell.Node == activeNode;
				}

				return false;
			}
		}

		/// <summary>
		/// Uses the tree's active node, not this navigator's node. The column flags come from the
		/// Next ordering and the row flags from the Below ordering. A lone cell in a node whose
		/// Below list holds only that cell gets all four flags, because its index equals both
		/// IndexOfFirst and IndexOfLast.
		/// </summary>
		public CellPosition ActiveCellPosition
		{
			get
			{
				CellPosition position = CellPosition.Undefined;

				if ( this.treeControl.HasActiveCell )
				{
					UltraTreeNode activeNode = this.treeControl.ActiveNode;
					UltraTreeNodeColumn activeColumn = this.treeControl.ActiveCellColumn;

					CellNavigationManager manager = new CellNavigationManager( activeNode, NavigationDirection.Next );
					manager.Process();

					int index = manager.ActiveCellIndex;

					if ( index == manager.IndexOfFirst )
						position |= CellPosition.InFirstLogicalColumn;

					if ( index == manager.IndexOfLast )
						position |= CellPosition.InLastLogicalColumn;

					manager.Initialize( activeNode, NavigationDirection.Below );
					manager.Process();

					index = manager.ActiveCellIndex;

					if ( index == manager.IndexOfFirst )
						position |= CellPosition.OnFirstLogicalRow;

					if ( index == manager.IndexOfLast )
						position |= CellPosition.OnLastLogicalRow;
				}

				return position;
			}
		}

		public LightweightCell AboveCell
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.Above );

				if ( manager.IsEmpty )
					return null;

				manager.Process();

				int index = manager.ActiveCellIndex;

				if ( index < manager.IndexOfFirst )
					return null;

				if ( index < manager.IndexOfLast )
					return manager[index + 1] as LightweightCell;

				UltraTreeNode otherNode = null;

				// Walks back through visible nodes at the same level and skips any whose Above
				// list is empty. The first non-empty list supplies element 0. If the walk runs
				// out, the result is null.
				for ( otherNode = this.node.GetPreviousVisibleNodeAtSameLevel(); otherNode != null; otherNode = otherNode.GetPreviousVisibleNodeAtSameLevel() )
				{
					manager.Initialize( otherNode, NavigationDirection.Above );
					manager.Process();

					if ( !manager.IsEmpty )
						return manager[0] as LightweightCell;
				}

				return null;
			}
		}

		public LightweightCell BelowCell
		{
			get
			{
				CellNavigationManager manager = new CellNavigationManager( this.node, NavigationDirection.Below );

				if ( manager.IsEmpty )
					return null;

				manager.Process();

				int index = manager.ActiveCellIndex;

				if ( index < manager.IndexOfFirst )
					return null;

				if ( index < manager.IndexOfLast )
					return manager[index + 1] as LightweightCell;

				UltraTreeNode otherNode = null;

				// Mirrors AboveCell going forward: later visible nodes at the same level are tried
				// in turn until one yields a non-empty Below list.
				for ( otherNode = this.node.GetNextVisibleNodeAtSameLevel(); otherNode != null; otherNode = otherNode.GetNextVisibleNodeAtSameLevel() )
				{
					manager.Initialize( otherNode, NavigationDirection.Below );
					manager.Process();

					if ( !manager.IsEmpty )
						return manager[0] as LightweightCell;
				}

				return null;
			}
		}
	}
}
