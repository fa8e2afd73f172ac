/*
 * Gathers one node's activatable cells as LightweightCell entries in the list itself, then Process
 * filters and orders them for the stored navigation direction. The class sorts itself through its
 * own Compare, which ranks cells by the rectangles stored in the node's CellPositions table. The
 * constructor calls Initialize, so the list is filled before Process runs. ActiveCellIndex and the
 * node/column indexer then find cells in the final order.
 */
using System;
using System.Drawing;
using System.Collections;
using System.Diagnostics;
using System.Diagnostics.CodeAnalysis; 

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Class used to collect the activatable cells of a node and order them for cell navigation.
	/// </summary>
	internal class CellNavigationManager : ArrayList, IComparer
	{
		#region Private Members
		private UltraTreeNode node = null;
		private UltraTree treeControl = null;
		/// <summary>
		/// Set by Initialize and read by both Process and Compare; None makes Process a no-op and
		/// Compare return 0.
		/// </summary>
		private NavigationDirection navigationDirection = NavigationDirection.None;
		#endregion Private Members

		#region Constructors

		internal CellNavigationManager( UltraTreeNode node, NavigationDirection navigationDirection ) : base(0)
		{
			this.Initialize(node, navigationDirection);
		}

		#endregion Constructors

		#region Methods

		internal void Initialize( UltraTreeNode node, NavigationDirection navigationDirection )
		{
			if ( node == null )
				throw new ArgumentNullException( "node" );

			if (node.Control == null)
				throw new ArgumentNullException("node.Control");

			this.node = node;
			this.treeControl = this.node.Control;
			this.navigationDirection = navigationDirection;

			// Clearing first lets a reused instance rebuild its list instead of appending to the
			// previous contents.
			this.Clear();

			UltraTreeColumnSet displayColumnSetResolved = this.node.DisplayColumnSetResolved;

			if ( displayColumnSetResolved != null )
			{
				VisibleColumnsCollection visibleColumns = displayColumnSetResolved.VisibleColumns;
				for ( int i = 0; i < visibleColumns.Count; i++ )
				{
					UltraTreeNodeColumn displayColumn = visibleColumns[i];

					// Cells are added in visible-column order, and Compare falls back on list
					// position when two cells share the same Top and Left.
					if ( displayColumn.SettingsResolved.CanActivateCell( this.node ) )
						this.Add( new LightweightCell( this.node, displayColumn, this.node.GetDataColumnFromDisplayColumn( displayColumn ) ) );
				}
			}
		}

		internal void Process()
		{
			switch (this.navigationDirection)
			{
				case NavigationDirection.None:
					return;
				case NavigationDirection.Next:
				case NavigationDirection.Previous:
					this.Sort(this);
					break;

				case NavigationDirection.First:
				case NavigationDirection.Last:
					// For First the sorted head is the top-left cell; Last uses the reversed
					// ordering, so the head is the bottom-right cell; only that head is kept.
					this.Sort(this);
					if (this.Count > 1)
						this.RemoveRange(1, this.Count - 1);
					break;

				case NavigationDirection.Above:
				case NavigationDirection.Below:
					if (this.treeControl.HasActiveCell)
					{
						UltraTreeNode node = this.treeControl.ActiveNode;
						UltraTreeNodeColumn column = this.treeControl.ActiveCellColumn;
						UltraTreeNodeColumn displayColumn = this.treeControl.ActiveCellDisplayColumn;

						Hashtable cellPositions = node.CellPositions;

						Rectangle activeRect = cellPositions.Contains(displayColumn) ?
							(Rectangle)cellPositions[displayColumn] :
							Rectangle.Empty;

						// Shrinking by one pixel per side keeps cells that only share an edge from
						// counting as overlapping; a rect with Left 10 and Width 20 spans 11 to 29
						// afterwards.
						if ( false == activeRect.IsEmpty )
							activeRect.Inflate(-1, -1);

						int count = this.Count;

						ArrayList removalList = new ArrayList( count );
						for (int i = 0; i < count; i++)
						{
							LightweightCell item = this[i] as LightweightCell;

							if (item != null && cellPositions.Contains(item.DisplayColumn))
							{
								if (item.DataColumn != column || item.Node != node)
								{
									Rectangle compareRect = (Rectangle)cellPositions[item.DisplayColumn];

									if (false == compareRect.IsEmpty)
										compareRect.Inflate( -1, -1 );

									// && binds before ||, so a cell is dropped if it sits on the
									// active cell's row in the same node, or has no horizontal
									// overlap. With the active cell at 11..29, a cell at 30..49
									// fails Left >= 29 and is removed. Cells with no position
									// entry and the active cell itself stay.
									if (item.Node == node && compareRect.Top == activeRect.Top ||
										compareRect.Right < activeRect.Left || compareRect.Left >= activeRect.Right)
									{
										removalList.Add(item);
									}
								}
							}
						}
						// Removals are deferred to this loop so the scan above indexes a list that
						// isn't shrinking.
						for (int i = 0; i < removalList.Count; i++)
						{
							LightweightCell item = removalList[i] as LightweightCell;
							this.Remove(item);
						}
						this.Sort(this);
					}
					else
					{
						// Without an active cell there is no reference column for vertical moves,
						// so no candidates remain.
						this.Clear();
					}
					break;
				default:
					Debug.Assert(false, "unknown NavigationDirection enumerator");
					break;
			}
		}
		#endregion Methods

		#region IComparer Implementation
		int IComparer.Compare(object x, object y)
		{
			int compare = 0;
			// Any exception, such as an item that isn't a LightweightCell, makes the pair compare
			// as equal.
			try
			{
				if (this.navigationDirection == NavigationDirection.None)
					return 0;

				if (x == y)
					return 0;

				Hashtable cellPositions = this.node.CellPositions;

				LightweightCell cell1 = x as LightweightCell;
				LightweightCell cell2 = y as LightweightCell;
				
				Rectangle pos1 = cellPositions.Contains(cell1.DisplayColumn) ?
					(Rectangle)cellPositions[cell1.DisplayColumn] :
					Rectangle.Empty;

				Rectangle pos2 = cellPositions.Contains(cell2.DisplayColumn) ?
					(Rectangle)cellPositions[cell2.DisplayColumn] :
					Rectangle.Empty;

				switch (this.navigationDirection)
				{
					case NavigationDirection.Previous:
					case NavigationDirection.Last:
						// This is reverse reading order: lower rows first, then further right,
						// then later list position. Distinct items never compare as 0.
						if (pos1.Top == pos2.Top)
							compare = pos1.Left < pos2.Left ? 1 : pos1.Left > pos2.Left ? -1 : this.IndexOf(cell1) < this.IndexOf(cell2) ? 1 : -1;
						else
							compare = pos1.Top < pos2.Top ? 1 : -1;
						break;
					case NavigationDirection.Next:
					case NavigationDirection.First:
						if (pos1.Top == pos2.Top)
							compare = pos1.Left > pos2.Left ? 1 : pos1.Left < pos2.Left ? -1 : this.IndexOf(cell1) > this.IndexOf(cell2) ? 1 : -1;
						else
							compare = pos1.Top > pos2.Top ? 1 : -1;
						break;
					case NavigationDirection.Above:
						// Above orders by descending Top, and Below by ascending Top; equal Tops
						// give -1 either way.
						compare = pos1.Top < pos2.Top ? 1 : -1;
						break;
					case NavigationDirection.Below:
						compare = pos1.Top > pos2.Top ? 1 : -1;
						break;
					default:
						Debug.Assert(false, "Invalid navigationDirection specified!");
						break;
				}
			}
			catch
			{
				return 0;
			}

			return compare;
		}
		#endregion IComparer Implementation

		#region Internal Properties

		public int ActiveCellIndex
		{
			get
			{
				// The tree's active data column is mapped to this node's display column, because
				// entries are matched by display column; the result is -1 when that cell isn't in
				// the list.
				UltraTreeNode activeCellNode = this.treeControl.ActiveNode;
				UltraTreeNodeColumn activeCellDataColumn = this.treeControl.ActiveCellColumn;

				UltraTreeNodeColumn activeCellDisplayColumn = activeCellNode.GetDisplayColumnFromDataColumn(activeCellDataColumn);

				LightweightCell activeCell = this[activeCellNode, activeCellDisplayColumn];
				if (activeCell == null)
					return -1;
				else
					return this.IndexOf(activeCell);
			}
		}

		public bool IsEmpty
		{
			get
			{
				return this.Count == 0;
			}
		}
		public int IndexOfLast
		{
			get
			{
				return this.Count - 1;
			}
		}
		public int IndexOfFirst
		{
			get
			{
				return 0;
			}
		}
		/// <summary>
		/// Linear search by reference on both node and display column; a null argument or no match
		/// yields null.
		/// </summary>
		public LightweightCell this[UltraTreeNode node, UltraTreeNodeColumn displayColumn]
		{
			get
			{
				if (node == null || displayColumn == null)
					return null;

				for(int i = 0; i < this.Count; i++)
				{
					LightweightCell lwCell = this[i] as LightweightCell;

					if (lwCell != null && lwCell.Node == node && lwCell.DisplayColumn == displayColumn)
						return lwCell;
				}

				return null;
			}
		}
		#endregion Internal Properties

	}
}
