/*
 * Keeps an enabled flag and an in-progress counter for each event index. A derived class passes
 * the event count once to the constructor, which fixes the valid indexes at 0 to count-1. All
 * events start enabled.
 */
using System;
using System.Collections;

namespace Infragistics.WebUI.Shared
{
    /// <summary>
	/// Base class that keeps track of which events are enabled and in progress.
	/// </summary>
	[System.Runtime.InteropServices.ComVisibleAttribute(false)]
	public abstract class EventManagerBase
	{

		private BitArray eventEnabled;
		private short [] inProgressCount;

		protected EventManagerBase(int eventCount)
		{
			// Each counter starts at zero, so InProgress is false for every event until its
			// counter is raised.
			this.inProgressCount = new short [eventCount]; 
			this.eventEnabled = new BitArray(eventCount, true);
		}

		#region Protected Methods

		
		protected bool InProgress(int eventIndex)
		{
			// Both arrays have eventCount entries, so this one bounds check covers the flag array
			// too.
			if (eventIndex < 0 || eventIndex >= this.inProgressCount.Length)
			{
				throw new ArgumentOutOfRangeException(SR.GetString("LE_ArgumentOutOfRangeException_4"),SR.GetString("LE_ArgumentOutOfRangeException_5"));
			}

			return this.inProgressCount [eventIndex] > 0;
		}

		protected bool IsEnabled (int eventIndex)
		{
			if (eventIndex < 0 || eventIndex >= this.inProgressCount.Length)
			{
				throw new ArgumentOutOfRangeException(SR.GetString("LE_ArgumentOutOfRangeException_8"),SR.GetString("LE_ArgumentOutOfRangeException_8"));
			}

			return this.eventEnabled [eventIndex];
		}


		/// <summary>
		/// An empty array returns true. The loop stops at the first disabled index, and an
		/// out-of-range index throws.
		/// </summary>
		protected bool IsEnabled(int [] eventIndexes)
		{
			for (int i = 0; i < eventIndexes.Length; ++i)
			{
				if (!this.IsEnabled(eventIndexes[i]))
					return false;
			}

			return true;
		}

		protected void SetEnabled (int eventIndex, bool enabled)
		{
			if (eventIndex < 0 || eventIndex >= this.inProgressCount.Length)
			{
				throw new ArgumentOutOfRangeException(SR.GetString("LE_ArgumentOutOfRangeException_9"),SR.GetString("LE_ArgumentOutOfRangeException_9"));
			}

			this.eventEnabled.Set(eventIndex, enabled);
		}

		/// <summary>
		/// Indexes are applied in order, so if a later index is out of range and throws, the
		/// earlier flags have already changed.
		/// </summary>
		protected void SetEnabled (int[] eventIndexes, bool enabled)
		{
			for (int i = 0; i < eventIndexes.Length; ++i)
			{
				this.SetEnabled(eventIndexes[i], enabled);
			}
		}

		#endregion //Protected Methods

		#region Public Properties

		public bool AllEventsEnabled 
		{
			get 
			{ 
				// With zero events the loop does not run, so the result is true.
				for (int i = 0; i < this.eventEnabled.Length; ++i)
				{
					if (!this.eventEnabled.Get(i))
						return false;
				}

				return true; 
			}
			set { this.eventEnabled.SetAll(value); }
		}

		#endregion //Public Properties
	}
}
