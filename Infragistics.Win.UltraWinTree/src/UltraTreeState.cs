using System;
using System.Drawing.Design;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// Enumeration that defines constants that identify ultra tree UI states. UltraTreeState is bit-flagged, so a state may be a combination of these flags.
    /// </summary>
    [FlagsAttribute()]
    [Serializable()]
    public enum UltraTreeState
    {
		/// <summary>
		/// Indicates that the element is in edit mode.
		/// </summary>
        InEdit                              = 0x00000001,

		/// <summary>
		/// Indicates that the element is a checkbox.
		/// </summary>
		IsCheckbox                          = 0x00000002,

		/// <summary>
		/// Indicates that the element is the first node in its parent's node collection.
		/// </summary>
		NodeFirst                           = 0x00000004,

		/// <summary>
		/// Indicates that the element is the last node in its parent's node collection.
		/// </summary>
		NodeLast                            = 0x00000008,

		/// <summary>
		/// Indicates that the element is in a node's node collection.
		/// </summary>
		NodeChild                           = 0x00000010,

		/// <summary>
		/// Indicates that the element's node is expandable.
		/// </summary>
		NodeExpandable                      = 0x00000020,

		/// <summary>
		/// Indicates that the element's node is expanded.
		/// </summary>
		NodeExpanded                        = 0x00000040,

		/// <summary>
		/// Indicates that the element's node is not expandable.
		/// </summary>
		NodeNotExpandable                   = 0x00000080,

		/// <summary>
		/// Indicates that the element's node has children.
		/// </summary>
		NodeHasChildren                     = 0x00000100,

		/// <summary>
		/// Indicates that the element is an option button.
		/// </summary>
		IsOptionButton                      = 0x00000200,

		/// <summary>
		/// Indicates that the element indicates it's clip boarded state.
		/// </summary>
		AllowCut						    = 0x00000400,

		/// <summary>
		/// Indicates that copying is allowed.
		/// </summary>
		AllowCopy						    = 0x00000800,

		/// <summary>
		/// Indicates that pasting is allowed.
		/// </summary>
		AllowPaste						    = 0x00001000,

		/// <summary>
		/// Indicates that the element is the active cell.
		/// </summary>
		ActiveCell						    = 0x00002000,

		/// <summary>
		/// Indicates that the element is in edit mode.
		/// </summary>
		CellInEditMode					    = 0x00004000,

		/// <summary>
		/// Indicates that the element is the first cell that has the ActiveCellAppearance applied.
		/// </summary>
		FirstCellActive					    = 0x00008000,

		/// <summary>
		/// Indicates that the element is the last cell that has the ActiveCellAppearance applied.
		/// </summary>
		LastCellActive					    = 0x00010000,

		/// <summary>
		/// Indicates that the element's node has changes pending.
		/// </summary>
		HasNodeChangesPending			    = 0x00020000,

		/// <summary>
		/// Indicates that the element's previous node displays cells.
		/// </summary>
		PreviousNodeDisplaysCells		    = 0x00040000,

		/// <summary>
		/// Indicates that the element's next node displays cells.
		/// </summary>
		NextNodeDisplaysCells			    = 0x00080000,

		/// <summary>
		/// Indicates that the element is on the last logical row.
		/// </summary>
		ActiveCellIsOnLastLogicalRow	    = 0x00100000,

		/// <summary>
		/// Indicates that the element is on the first logical row.
		/// </summary>
		ActiveCellIsOnFirstLogicalRow	    = 0x00200000,

		/// <summary>
		/// Indicates that the element is in the first logical column.
		/// </summary>
		ActiveCellIsInFirstLogicalColumn    = 0x00400000,

		/// <summary>
		/// Indicates that the element is in the last logical column.
		/// </summary>
		ActiveCellIsInLastLogicalColumn	    = 0x00800000,

		/// <summary>
		/// Indicates that the element is the first element in its parent's node collection.
		/// </summary>
		FirstNodeActive					    = 0x01000000,

		/// <summary>
		/// Indicates that the element is the last element in its parent's node collection.
		/// </summary>
		LastNodeActive					    = 0x02000000,

		/// <summary>
		/// Indicates that the tab key navigates to the next cell.
		/// </summary>
		TabKeyNavigatesToNextCell		    = 0x04000000,

		/// <summary>
		/// Indicates that the tab key navigates to the next control.
		/// </summary>
		TabKeyNavigatesToNextControl	    = 0x08000000,

		/// <summary>
		/// Indicates that the active node displays cells.
		/// </summary>
		ActiveNodeDisplaysCells				= 0x10000000
    }
}
