/*
 * Supplies the tree control's keyboard behavior as a serializable collection of key-to-action
 * entries built on KeyActionMappingsBase. LoadDefaultMappings fills the collection from one fixed
 * table. In that table each entry ties a key and an UltraTreeAction to two UltraTreeState masks
 * and two SpecialKeys masks, so one key can lead to different actions depending on the control's
 * state and the modifiers held. CreateActionStateMappingsCollection gives the base a second table
 * that ties actions, without keys, to state masks of the same kind, widened to long. The typed
 * indexer, CopyTo and GetEnumerator each run VerifyMappingsAreLoaded before they touch the base
 * storage, and the nested enumerator returns each element already cast to TreeKeyActionMapping.
 */
using System;
using System.Collections;
using System.Windows.Forms;
using Infragistics.Shared;
using Infragistics.Win;

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// A collection of <see cref="TreeKeyActionMapping"/> instances.
	/// </summary>
	/// <seealso cref="TreeKeyActionMapping"/>
	/// <seealso cref="UltraTreeAction"/>
	[Serializable()]
	public class TreeKeyActionMappings : KeyActionMappingsBase
	{
		#region Constructors

		/// <summary>
		/// Initializes a new <see cref="TreeKeyActionMappings"/>.
		/// </summary> 
		public TreeKeyActionMappings() : base( 75 )
		{
		}


		#endregion Constructors
    
		#region LoadDefaultMappings

		/// <summary>
		/// Loads the default key mappings.
		/// </summary>
		public override void LoadDefaultMappings()
		{
			// Rows that share a key differ only in their masks. Right appears with NextNode,
			// ExpandNode twice, NoAction, and the cell-level NextNode and NextCell. Its two
			// ExpandNode rows are identical except for the sixth argument, which is 0 in one and
			// Ctrl in the other. Moving Ctrl from the fifth argument to the sixth turns Up, Down,
			// Home, End, PageUp and PageDown into their NoSelect actions. Adding Shift as the
			// sixth argument turns Delete from DeleteNodes into Cut. The two non-cell F2 rows put
			// InEdit in opposite masks, third versus fourth.
			TreeKeyActionMapping [] defaultMappings = new TreeKeyActionMapping[ ]
            {
                
				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.NextNode,			UltraTreeState.InEdit | UltraTreeState.NodeExpandable| UltraTreeState.ActiveCell,	UltraTreeState.NodeHasChildren	, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.ParentNode, UltraTreeState.InEdit| UltraTreeState.NodeExpanded| UltraTreeState.ActiveCell, UltraTreeState.NodeChild , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Up, UltraTreeAction.PrevNode,				UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Down, UltraTreeAction.NextNode,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Home, UltraTreeAction.FirstNode,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastNode,				UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),


				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.ExpandNode,			    UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpandable,	SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.CollapseNode,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpanded,		SpecialKeys.Alt, 0),


				new TreeKeyActionMapping( Keys.PageUp, UltraTreeAction.PageUp,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.PageDown, UltraTreeAction.PageDown,		UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Escape, UltraTreeAction.ExitEditMode,		UltraTreeState.CellInEditMode,	UltraTreeState.InEdit,	 SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.Enter, UltraTreeAction.ExitEditModeAndSave,	UltraTreeState.CellInEditMode,	UltraTreeState.InEdit,	 SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				
				new TreeKeyActionMapping( Keys.F2, UltraTreeAction.EnterEditMode,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0,	 SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.F2, UltraTreeAction.ExitEditModeAndSave,	UltraTreeState.CellInEditMode,	UltraTreeState.InEdit,	 SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.Multiply, UltraTreeAction.ExpandAllNode,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0 , SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0 ),

				new TreeKeyActionMapping( Keys.Add, UltraTreeAction.ExpandNode,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpandable,	SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.Subtract, UltraTreeAction.CollapseNode,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpanded,	 SpecialKeys.Alt, 0),

				new TreeKeyActionMapping( Keys.Back, UltraTreeAction.ParentNode,			UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeChild , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.ToggleSelection,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0,	 SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.ClearAllSelectedNodes,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0 , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.SelectActiveNode,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0 , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.ToggleCheckbox,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.IsCheckbox , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),
		
				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.CheckOptionButton,	UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.IsOptionButton , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Delete, UltraTreeAction.DeleteNodes,		UltraTreeState.InEdit| UltraTreeState.ActiveCell,	0 , SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.ExpandNode,		UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpandable, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.CollapseNode,		UltraTreeState.InEdit| UltraTreeState.ActiveCell,	UltraTreeState.NodeExpanded,	 SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Up, UltraTreeAction.PrevNodeNoSelect,		UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Down, UltraTreeAction.NextNodeNoSelect,	UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Home, UltraTreeAction.FirstNodeNoSelect,	UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastNodeNoSelect,	UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.PageUp, UltraTreeAction.PageUpNoSelect,	UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.PageDown, UltraTreeAction.PageDownNoSelect,UltraTreeState.InEdit | UltraTreeState.ActiveCell,	0, SpecialKeys.Alt, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.X, UltraTreeAction.Cut,UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowCut, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.C, UltraTreeAction.Copy, UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowCopy, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.V, UltraTreeAction.Paste,UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowPaste, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Delete, UltraTreeAction.Cut,	UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowCut, SpecialKeys.Alt | SpecialKeys.Ctrl, SpecialKeys.Shift),

				new TreeKeyActionMapping( Keys.Insert, UltraTreeAction.Copy,UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowCopy, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Insert, UltraTreeAction.Paste,UltraTreeState.InEdit | UltraTreeState.ActiveCell,	UltraTreeState.AllowPaste, SpecialKeys.Alt | SpecialKeys.Ctrl, SpecialKeys.Shift),


				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.NoAction, UltraTreeState.InEdit | UltraTreeState.NodeChild | UltraTreeState.NodeExpanded| UltraTreeState.ActiveCell,	0, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.NoAction,			UltraTreeState.InEdit | UltraTreeState.NodeHasChildren | UltraTreeState.ActiveCell,	0	, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.ParentNode,		UltraTreeState.InEdit | UltraTreeState.NodeHasChildren | UltraTreeState.ActiveCell,	UltraTreeState.NodeChild | UltraTreeState.NodeExpanded, SpecialKeys.Alt | SpecialKeys.Ctrl, 0),


				// Cell mappings.
				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.NextNode,				UltraTreeState.CellInEditMode| UltraTreeState.NextNodeDisplaysCells,										UltraTreeState.ActiveCell | UltraTreeState.ActiveCellIsInLastLogicalColumn, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Down, UltraTreeAction.NextNode,				UltraTreeState.CellInEditMode| UltraTreeState.NextNodeDisplaysCells,										UltraTreeState.ActiveCell | UltraTreeState.ActiveCellIsOnLastLogicalRow, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.PrevNode,				UltraTreeState.CellInEditMode| UltraTreeState.PreviousNodeDisplaysCells,									UltraTreeState.ActiveCell | UltraTreeState.ActiveCellIsInFirstLogicalColumn, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Up, UltraTreeAction.PrevNode,				UltraTreeState.CellInEditMode| UltraTreeState.PreviousNodeDisplaysCells,									UltraTreeState.ActiveCell | UltraTreeState.ActiveCellIsOnFirstLogicalRow, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Home, UltraTreeAction.FirstCellInNode,		UltraTreeState.CellInEditMode| UltraTreeState.FirstCellActive,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastCellInNode,			UltraTreeState.CellInEditMode| UltraTreeState.LastCellActive,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Home, UltraTreeAction.FirstCellInNodesCollection,UltraTreeState.CellInEditMode,												UltraTreeState.FirstCellActive, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastCellInNodesCollection,UltraTreeState.CellInEditMode,												UltraTreeState.LastCellActive, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Home, UltraTreeAction.FirstCellInTree,		UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastCellInTree,			UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),
												                                                                                                                             
				new TreeKeyActionMapping( Keys.End, UltraTreeAction.LastCellInTree,			UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl ),

				new TreeKeyActionMapping( Keys.Right, UltraTreeAction.NextCell,				UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Left, UltraTreeAction.PreviousCell,			UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Up, UltraTreeAction.AboveCell,				UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Down, UltraTreeAction.BelowCell,				UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.F2, UltraTreeAction.EnterEditModeOnCell,		UltraTreeState.CellInEditMode,												UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),
                                                                                             
				new TreeKeyActionMapping( Keys.F2, UltraTreeAction.ExitEditModeOnCellSaveChanges,0,								UltraTreeState.ActiveCell | UltraTreeState.CellInEditMode, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Escape, UltraTreeAction.UndoCellEdit,		0,												UltraTreeState.ActiveCell | UltraTreeState.CellInEditMode, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Escape, UltraTreeAction.UndoNodeEdit,		UltraTreeState.InEdit | UltraTreeState.CellInEditMode,										UltraTreeState.HasNodeChangesPending, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),


				new TreeKeyActionMapping( Keys.Tab, UltraTreeAction.SelectNextControl,		UltraTreeState.TabKeyNavigatesToNextCell|UltraTreeState.TabKeyNavigatesToNextControl ,UltraTreeState.LastCellActive | UltraTreeState.LastNodeActive, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),


				new TreeKeyActionMapping( Keys.Tab, UltraTreeAction.SelectPreviousControl,UltraTreeState.TabKeyNavigatesToNextCell|UltraTreeState.TabKeyNavigatesToNextControl ,UltraTreeState.FirstCellActive | UltraTreeState.FirstNodeActive, SpecialKeys.Alt | SpecialKeys.Ctrl, SpecialKeys.Shift),


				new TreeKeyActionMapping( Keys.Tab, UltraTreeAction.NextCellEnterEditMode,	0,															UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl | SpecialKeys.Shift, 0),

				new TreeKeyActionMapping( Keys.Tab, UltraTreeAction.PreviousCellEnterEditMode,0,															UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Ctrl, SpecialKeys.Shift),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.DeactivateCell,		UltraTreeState.CellInEditMode,									UltraTreeState.ActiveCell, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl),

				new TreeKeyActionMapping( Keys.Space, UltraTreeAction.FirstCellInNode,		UltraTreeState.ActiveCell,										UltraTreeState.ActiveNodeDisplaysCells, SpecialKeys.Alt | SpecialKeys.Shift, SpecialKeys.Ctrl)

                
            };


			// Entries are passed to Add one at a time in the order listed. The node navigation and
			// editing rows come first, the rows after the Cell mappings marker follow, and the Tab
			// and Space cell rows come last. This method removes nothing already in the collection
			// before adding. It also makes no use of CreateActionStateMappingsCollection, whose
			// table is a separate input built only when the base class asks for it.
			for( int i = 0; i < defaultMappings.Length; i++ )
			{
				// Each element is handed to the base Add unchanged and in turn. This loop does no
				// filtering, ordering or validation of its own, so whatever Add accepts is decided
				// by the base class.
				this.Add( defaultMappings[ i ] );
			}
		}

		#endregion LoadDefaultMappings
    
		#region this[ int index ] 

		/// <summary>
		/// Gets the <see cref="TreeKeyActionMapping"/> stored in a specified position in the collection.
		/// </summary>
		public TreeKeyActionMapping this[ int index ]
		{ 
			// Reading returns the element at a zero-based position through the base GetItem, after
			// the same load check that guards every accessor in this class.
			get
			{
				// Runs before the lookup, so a read never reaches the base storage without first
				// passing through VerifyMappingsAreLoaded. The setter, CopyTo and GetEnumerator
				// make the same call.
				this.VerifyMappingsAreLoaded( );

				// GetItem returns a base-typed item, and the explicit cast turns it into a
				// TreeKeyActionMapping. The cast throws InvalidCastException if the element stored
				// at index is of another type, while a null element passes the cast and is
				// returned as null.
				return (TreeKeyActionMapping)base.GetItem( index ); 
			}
			// Writing replaces the element at index directly in the base List rather than going
			// through Add. This means the base's Add path is not used for replacements.
			set
			{
				// The load check runs before the write, as it does for reads. The replacement
				// therefore lands in the list as it stands after that check, not in a list the
				// check could still change.
				this.VerifyMappingsAreLoaded( );

				// The value is stored exactly as given. This setter makes no null, type or range
				// test of its own, so any such checking is left to the List it writes into.
				this.List[ index ] = value; 
			}
		}

		#endregion this[ int index ]


		#region GetEnumerator

		/// <summary>
		/// Returns an enumerator for the collection.
		/// </summary>
		/// <returns>An enumerator for the collection.</returns>
		public TreeKeyActionMappingEnumerator GetEnumerator()
		{
			// The check happens once, when the enumerator is requested. The nested enumerator
			// class shown below makes no such call in its own members.
			this.VerifyMappingsAreLoaded( );

			// Returns the typed nested enumerator instead of a plain IEnumerator, so callers
			// reading its Current property get TreeKeyActionMapping items without a cast of their
			// own. The enumerator is built over this collection itself, so it reads the same
			// storage the indexer uses.
			return new TreeKeyActionMappingEnumerator( this );
		}
		#endregion GetEnumerator

		#region CopyTo

		/// <summary>
		/// Copies the entire collection to a compatible one-dimensional array, starting at the specified index of the target array.
		/// </summary>
		/// <param name="array">The one-dimensional array that is the destination of the TreeKeyActionMappings copied from the collection. The array must have zero-based indexing.</param>
		/// <param name="index">The zero-based index in array at which copying begins.</param>
		public void CopyTo( TreeKeyActionMapping[ ] array, int index )
		{
			// Runs the load check first, in the same way as the indexer and the enumerator, so the
			// copy reflects the collection as it stands after that check.
			this.VerifyMappingsAreLoaded( );

			// Copies through the base implementation, starting at index in the target array. The
			// typed array parameter only narrows what callers can pass; the bounds and size rules
			// for array and index are those of the base CopyTo.
			base.CopyTo( array, index );
		}

		#endregion CopyTo

		#region CreateActionStateMappingsCollection
		
		/// <summary>
		/// Overridden. Method gets called upon on deserialization or new initialization.
		/// </summary>
		protected override ActionStateMappingsCollection CreateActionStateMappingsCollection( )
		{
			// Each row pairs an action with two state masks, cast to long to fit
			// ActionStateMapping. Where a mask combines flags, the OR is done on the enum before
			// the cast, as in (long)(ActiveCell | CellInEditMode). Most rows repeat the state
			// masks of the key rows for the same action, for example NextNode with NodeExpandable
			// and NodeHasChildren. Some rows differ. ToggleSelection keeps InEdit | ActiveCell
			// while SelectActiveNode keeps only InEdit, although both key rows use InEdit |
			// ActiveCell. NextCellEnterEditMode has TabKeyNavigatesToNextControl where its key row
			// has 0. No row here carries a key or modifiers.
			ActionStateMapping[ ] actionStateMappings = new ActionStateMapping[ ] {
				new ActionStateMapping( UltraTreeAction.NextNode,
					(long) UltraTreeState.NodeExpandable,
					(long) UltraTreeState.NodeHasChildren ),

				new ActionStateMapping( UltraTreeAction.ParentNode, 
					(long) UltraTreeState.NodeExpanded,
					(long) UltraTreeState.NodeChild),

				new ActionStateMapping( UltraTreeAction.PrevNode, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.NextNode, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.FirstNode,	
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.LastNode, 
					(long) UltraTreeState.InEdit,
					0),


				new ActionStateMapping( UltraTreeAction.ExpandNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpandable),
				
				new ActionStateMapping( UltraTreeAction.CollapseNode,
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpanded),

				new ActionStateMapping( UltraTreeAction.PageUp, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.PageDown, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.ExitEditMode, 
					0,
					(long) UltraTreeState.InEdit),
				
				new ActionStateMapping( UltraTreeAction.ExitEditModeAndSave, 
					0,
					(long) UltraTreeState.InEdit),
				
				new ActionStateMapping( UltraTreeAction.EnterEditMode, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.ExpandAllNode, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.ExpandNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpandable),
				
				new ActionStateMapping( UltraTreeAction.CollapseNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpanded),

				new ActionStateMapping( UltraTreeAction.ParentNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeChild),
				
				new ActionStateMapping( UltraTreeAction.ToggleSelection, 
					(long) ( UltraTreeState.InEdit | UltraTreeState.ActiveCell ),
					0),

				new ActionStateMapping( UltraTreeAction.ClearAllSelectedNodes, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.SelectActiveNode, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.ToggleCheckbox, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.IsCheckbox),

				new ActionStateMapping( UltraTreeAction.CheckOptionButton, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.IsOptionButton),
				
				new ActionStateMapping( UltraTreeAction.DeleteNodes, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.ExpandNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpandable),
				
				new ActionStateMapping( UltraTreeAction.CollapseNode, 
					(long) UltraTreeState.InEdit,
					(long) UltraTreeState.NodeExpanded),

				new ActionStateMapping( UltraTreeAction.PrevNodeNoSelect, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.NextNodeNoSelect, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.FirstNodeNoSelect, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.LastNodeNoSelect, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.PageUpNoSelect, 
					(long) UltraTreeState.InEdit,
					0),
				
				new ActionStateMapping( UltraTreeAction.PageDownNoSelect, 
					(long) UltraTreeState.InEdit,
					0),

				new ActionStateMapping( UltraTreeAction.Cut, 
					0,
					(long) UltraTreeState.AllowCut),
				
				new ActionStateMapping( UltraTreeAction.Copy, 
					0,
					(long) UltraTreeState.AllowCopy),
				
				new ActionStateMapping( UltraTreeAction.Paste, 
					0,
					(long) UltraTreeState.AllowPaste),

				// Cell mapping
				new ActionStateMapping( UltraTreeAction.NextCell,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell),

				new ActionStateMapping( UltraTreeAction.PreviousCell,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell),

				new ActionStateMapping( UltraTreeAction.FirstCellInNode,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.LastCellInNode,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.FirstCellInNodesCollection,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.FirstCellActive ),

				new ActionStateMapping( UltraTreeAction.LastCellInNodesCollection,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.LastCellActive ),

				new ActionStateMapping( UltraTreeAction.FirstCellInTree,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.LastCellInTree,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.AboveCell,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.BelowCell,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.EnterEditModeOnCell,
					(long) UltraTreeState.CellInEditMode, 
					(long) UltraTreeState.ActiveCell ),
				
				new ActionStateMapping( UltraTreeAction.ExitEditModeOnCellSaveChanges,
					0, 
					(long) ( UltraTreeState.ActiveCell | UltraTreeState.CellInEditMode ) ),

				new ActionStateMapping( UltraTreeAction.UndoCellEdit,
					0, 
					(long) ( UltraTreeState.ActiveCell | UltraTreeState.CellInEditMode ) ),

				new ActionStateMapping( UltraTreeAction.UndoNodeEdit,
					(long) ( UltraTreeState.InEdit | UltraTreeState.CellInEditMode ),
					0 ),

				new ActionStateMapping( UltraTreeAction.SelectNextControl,
					(long) ( UltraTreeState.TabKeyNavigatesToNextControl | UltraTreeState.TabKeyNavigatesToNextCell ),
					(long) ( UltraTreeState.LastCellActive | UltraTreeState.LastNodeActive)),

				new ActionStateMapping( UltraTreeAction.SelectPreviousControl,
					(long) ( UltraTreeState.TabKeyNavigatesToNextControl | UltraTreeState.TabKeyNavigatesToNextCell ),
					(long) ( UltraTreeState.FirstCellActive | UltraTreeState.FirstNodeActive)),

				new ActionStateMapping( UltraTreeAction.NextCellEnterEditMode,
					(long) UltraTreeState.TabKeyNavigatesToNextControl,
					(long) UltraTreeState.ActiveCell ),

				new ActionStateMapping( UltraTreeAction.PreviousCellEnterEditMode,
					(long) UltraTreeState.TabKeyNavigatesToNextControl,
					(long) UltraTreeState.ActiveCell),
				
				new ActionStateMapping( UltraTreeAction.DeactivateCell,
					(long) UltraTreeState.CellInEditMode,
					(long) ( UltraTreeState.ActiveCell) ),

				new ActionStateMapping( UltraTreeAction.FirstCellInNode,
					(long) ( UltraTreeState.ActiveCell),
					(long) UltraTreeState.ActiveNodeDisplaysCells )
			};


			// The array is wrapped and handed back to the base. An action may appear in several
			// rows with different masks. FirstCellInNode, for example, appears once with
			// CellInEditMode and ActiveCell, and again with ActiveCell and
			// ActiveNodeDisplaysCells, the same pair its Space key row uses in the default table.
			return new ActionStateMappingsCollection( actionStateMappings );
		}
	
		#endregion // CreateActionStateMappingsCollection
		

		#region TreeKeyActionMappingEnumerator Class

		/// <summary>
		/// Provides the ability to iterate over a collection of of TreeKeyActionMappings.
		/// </summary>
		/// <seealso cref="KeyActionMappingsBase"/>
		public class TreeKeyActionMappingEnumerator : Infragistics.Shared.DisposableObjectEnumeratorBase
		{
			/// <summary>
			/// Initializes a new <see cref="TreeKeyActionMappingEnumerator"/> instance.
			/// </summary>
			/// <param name="mappings">An instance of <see cref="TreeKeyActionMappings"/>.</param>
			public TreeKeyActionMappingEnumerator( TreeKeyActionMappings mappings ) : base( mappings ) {}


			/// <summary>
			/// Gets the current TreeKeyActionMapping instance in the collection being enumerated.
			/// </summary>            
			public TreeKeyActionMapping Current { get { return (TreeKeyActionMapping)((IEnumerator)this).Current; } }
		}
		#endregion TreeKeyActionMappingEnumerator Class			
	}
}
