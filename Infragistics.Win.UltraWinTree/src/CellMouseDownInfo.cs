/*
 * Records one mouse-down on a tree node cell: the mouse arguments, the cell element, and whether
 * the point fell in the edit or button area. One constructor works from an embeddable editor's
 * mouse-down event and the other from plain mouse arguments. Only EatMessage and
 * NotifyParentElement can change after construction; both start false.
 */
#region Using directives
using System.Windows.Forms;
#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	internal class CellMouseDownInfo
	{
		private MouseEventArgs mouseEventArgs = null;
		/// <summary>
		/// Can be null, for example when the embeddable element has no UltraTreeNodeCellUIElement
		/// ancestor, because the as cast then yields null.
		/// </summary>
		private UltraTreeNodeCellUIElement cellElement = null;
		private bool pointInEditArea = false;
		private bool pointInButtonArea = false;
		private bool eatMessage = false;
		private bool notifyParentElement = false;

		internal CellMouseDownInfo(EmbeddableMouseDownEventArgs e, bool pointInEditArea)
		{
			// The cell element is found as an ancestor of the embeddable element
			// rather than taken from the element that raised the event.
			//
			this.cellElement = (e.EmbeddableElement as UIElement).GetAncestor( typeof( UltraTreeNodeCellUIElement ) ) as UltraTreeNodeCellUIElement;

			mouseEventArgs = e.MouseArgs;
			// Copied from the event's IsButton, so only this constructor can record a button hit.
			this.pointInButtonArea = e.IsButton;
			this.pointInEditArea = pointInEditArea;
			return;
		}

		internal CellMouseDownInfo(MouseEventArgs e, UltraTreeNodeCellUIElement cellElement, bool pointInEditArea)
		{
			this.cellElement = cellElement;

			mouseEventArgs = e;
			// Plain mouse arguments carry no button information, so this path always records
			// false.
			this.pointInButtonArea = false;
			this.pointInEditArea = pointInEditArea;
			return;
		}

		internal MouseEventArgs MouseEventArgs
		{
			get { return mouseEventArgs; }
		}

		internal UltraTreeNodeCellUIElement CellElement
		{
			get { return cellElement; }
		}

		internal bool PointInEditArea
		{
			get { return pointInEditArea; }
		}

		internal bool PointInButtonArea
		{
			get { return pointInButtonArea; }
		}

		internal bool EatMessage
		{
			set{ this.eatMessage = value; }
			get{ return eatMessage; }
		}

		internal bool NotifyParentElement
		{
			set{ this.notifyParentElement = value; }
			get{ return notifyParentElement; }
		}
	}
}
