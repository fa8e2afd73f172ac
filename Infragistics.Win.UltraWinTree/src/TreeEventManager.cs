using Infragistics.Shared;

namespace Infragistics.Win.UltraWinTree
{
    /// <summary>
    /// A class that manages a collection of boolean 
    /// flags that determine whether specific events 
	/// should be processed.
    /// </summary>
	public class TreeEventManager : EventManagerBase
	{
		private UltraTree tree;

        /// <summary>
        /// Constructor
        /// </summary>
        public TreeEventManager( UltraTree tree ) : base( 52 )
        {			
			this.tree = tree;
        }

		internal UltraTree Tree { get{ return this.tree; } }
        
        /// <summary>
        /// Returns a boolean indicating whether the corresponding event is currently being fired.
        /// </summary>
        public bool InProgress( TreeEventIds eventid )
        {
            return base.InProgress( (int)eventid );
        }

        /// <summary>
        /// Returns a boolean indicating whether the corresponding event will be fired.
        /// </summary>
        public bool IsEnabled( TreeEventIds eventid )
        {
            return base.IsEnabled( (int)eventid );
        }

        /// <summary>
        /// Used to enable or disable a given event.
        /// </summary>
        public void SetEnabled( TreeEventIds eventid, bool enabled )
        {
            base.SetEnabled( (int)eventid, enabled );
        }

        /// <summary>
        /// Returns a boolean indicating whether all of the events in the group will be fired.
        /// </summary>
        public bool IsEnabled( EventGroups group )
        {			
			// Groups other than the three handled here report false.
			switch ( group )
			{
				case EventGroups.AllEvents: 
					return this.AllEventsEnabled;
				case EventGroups.BeforeEvents: 
					return this.IsEnabled( this.BeforeEventIndexes );
				case EventGroups.AfterEvents: 
					return this.IsEnabled( this.AfterEventIndexes );
			}
			
			return false;
        }

        /// <summary>
        /// Used to enables or disables all events in a group.
        /// </summary>
        public void SetEnabled( EventGroups group, bool enabled )
        {
			switch ( group )
			{
				case EventGroups.AllEvents: 
					this.AllEventsEnabled = enabled;
					break;
				case EventGroups.BeforeEvents: 
					this.SetEnabled( this.BeforeEventIndexes, enabled );
					break;
				case EventGroups.AfterEvents: 
					this.SetEnabled( this.AfterEventIndexes, enabled );
					break;
			}			
        }

		private int[] AfterEventIndexes
		{
			get
			{
				// The group arrays are static and built lazily, so all tree instances share them.
				// AfterEventIndexes includes DragCancelled and BeforeEventIndexes includes
				// DragOver.
				if ( afterEventIndexes == null )
					afterEventIndexes = new int [] { (int)TreeEventIds.AfterActiveNodeChanged,
													(int)TreeEventIds.AfterActiveNodeChanging,
													(int)TreeEventIds.AfterAreaExpandedChanged,
													(int)TreeEventIds.AfterNodeChecked,
													(int)TreeEventIds.AfterNodeCheckStateChanged,
													(int)TreeEventIds.AfterNodeExpanded,
													(int)TreeEventIds.AfterSelect,
													(int)TreeEventIds.AfterNodeActivate,
													(int)TreeEventIds.AfterCheckStateChanged,
													(int)TreeEventIds.AfterCellListCloseUp,
													(int)TreeEventIds.AfterCellListDropDown,
													(int)TreeEventIds.AfterLabelEdit,
													(int)TreeEventIds.DragCancelled };

				return afterEventIndexes;
			}
		}

		private int[] BeforeEventIndexes
		{
			get
			{
				if ( beforeEventIndexes == null )
					beforeEventIndexes = new int [] { (int)TreeEventIds.BeforeActiveNodeChanged,
													(int)TreeEventIds.BeforeActiveNodeChanging,
													(int)TreeEventIds.BeforeAreaExpandedChanged,
													(int)TreeEventIds.BeforeCheck,
													(int)TreeEventIds.BeforeNodeCheckStateChanged,
													(int)TreeEventIds.BeforeExpand,
													(int)TreeEventIds.BeforeSelect,
													(int)TreeEventIds.BeforeNodeActivate,
													(int)TreeEventIds.BeforeCheckStateChanged,
													(int)TreeEventIds.BeforeCellListCloseUp,
													(int)TreeEventIds.BeforeCellListDropDown,
													(int)TreeEventIds.BeforeLabelEdit,
													(int)TreeEventIds.DragOver };
				return beforeEventIndexes;
			}
		}

		internal void IncrementInProgress( TreeEventIds eventid ) 
		{
			base.IncrementInProgress( (int)eventid );
		}

		internal void DecrementInProgress( TreeEventIds eventid ) 
		{
			base.DecrementInProgress( (int)eventid );
		}

		/// <summary>
		/// Only the enabled flag is checked. Whether the event is already in progress is not
		/// considered.
		/// </summary>
		internal bool CanFireEvent( TreeEventIds eventid ) 
		{
			return this.IsEnabled( eventid ); 
		}


		private static int[] beforeEventIndexes = null;
		private static int[] afterEventIndexes = null;
	}
}
