/*
 * Keeps an enabled flag and an in-progress counter for each of a fixed number of events, indexed
 * from zero, for derived managers to query and toggle. Both arrays are sized once in the
 * constructor and every event starts enabled. Each single-index method throws
 * ArgumentOutOfRangeException for an index outside that range, and the array overloads pass each
 * index through those checks in turn.
 */
using System;

namespace Infragistics.WebUI.Shared
{
    /// <summary>
    /// Provides a set of events that could be used by a client.  An event can be enabled \ disabled and its 
    /// progress monitored.
    /// </summary>
    [System.Runtime.InteropServices.ComVisible(false)]
    public abstract class EventManagerBase
    {
        #region Member Variables

        private System.Collections.BitArray eventEnabled;
        private System.Int16[] inProgressCount;

        #endregion //Member Variables

        #region Constructor
		
        protected EventManagerBase(int eventCount)
        {
            this.inProgressCount = new System.Int16[eventCount];
            // The second argument starts every flag as true. A count of zero gives empty arrays,
            // and then every index is rejected.
            this.eventEnabled = new System.Collections.BitArray( eventCount, true );
        }

        #endregion

        #region Public Methods

        /// <summary>
        /// Reads true only if every flag is set, so one disabled event makes it false; with no
        /// events it reads true. Setting it overwrites every flag at once.
        /// </summary>
        public bool AllEventsEnabled
        {
            get
            {
                for( int i=0; i < this.eventEnabled.Length; i++ )
                {
                    if( this.eventEnabled.Get(i) == false )
                        return false;
                }
                return true;
            }
            set
            {
                this.eventEnabled.SetAll( value );
            }
        }

        #endregion //Public Methods	

        #region Protected Methods

        protected bool InProgress( int eventIndex )
        {
            if( eventIndex < 0 || eventIndex >= this.inProgressCount.Length )
                throw new ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_4"), SR.GetString("LE_ArgumentOutOfRangeException_5"));

            // An event counts as in progress while its counter is above zero.
            return this.inProgressCount[ eventIndex ] > 0;
        }

        protected bool IsEnabled( int eventIndex )
        {
            if( eventIndex < 0 || eventIndex >= this.inProgressCount.Length )
                throw new ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_8"), SR.GetString("LE_ArgumentOutOfRangeException_8"));

            return this.eventEnabled[ eventIndex ];
        }

        /// <summary>
        /// Returns true if all of the specified events are enabled.
        /// </summary>
        protected bool IsEnabled( int[] eventIndexes )
        {
            // Stops at the first disabled event. An out-of-range index throws from the
            // single-index overload, and an empty array returns true.
            for( int i=0; i < eventIndexes.Length; i++ )
            {
                if( !IsEnabled( eventIndexes[i] ) )
                    return false;
            }
            return true;
        }

        /// <summary>
        /// Enables or disables the specified event.
        /// </summary>
        protected void SetEnabled( int eventIndex, bool enabled )
        {
            if( eventIndex < 0 || eventIndex >= this.inProgressCount.Length )
                throw new ArgumentOutOfRangeException( SR.GetString("LE_ArgumentOutOfRangeException_9"), SR.GetString("LE_ArgumentOutOfRangeException_9"));

            this.eventEnabled.Set( eventIndex, enabled );
        }

        protected void SetEnabled( int[] eventIndexes, bool enabled )
        {
            // Applies the setting in array order; if a later index is out of range, the earlier
            // ones are already changed when the exception is thrown.
            for( int i=0; i < eventIndexes.Length; i++ )
            {
                SetEnabled( eventIndexes[i], enabled );
            }
        }
		#endregion //Protected Methods
	}
}
