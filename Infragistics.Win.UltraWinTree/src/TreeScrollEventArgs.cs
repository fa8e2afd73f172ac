#region Using directives

using System;
using System.Windows.Forms;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the Scroll event.
	/// </summary>
	/// <seealso cref="TreeScrollEventHandler"/>
	/// <seealso cref="UltraTree.Scroll"/>
	public class TreeScrollEventArgs : EventArgs
	{
		/// <summary>
		/// Both values are read-only; the new scroll position is read from the wrapped
		/// ScrollEventArgs.
		/// </summary>
		private ScrollBarType scrollBarType;
		private ScrollEventArgs scrollEventArgs;

        /// <summary>
		/// Constructor for the TreeScrollEventArgs class.
		/// </summary>
		/// <param name="scrollBarType">Indicates whether this is a horizontal or vertical scroll bar event.</param>
		/// <param name="scrollEventArgs">The .NET ScrollEventArgs object for this scroll bar event.</param>
		public TreeScrollEventArgs( ScrollBarType scrollBarType, ScrollEventArgs scrollEventArgs ) 
		{
			this.scrollBarType = scrollBarType;
			// The ScrollEventArgs object is stored by reference, so any changes a handler makes
			// through it reach that same object.
			this.scrollEventArgs = scrollEventArgs;
		}

        /// <summary>
		/// Indicates whether this is a horizontal or vertical scroll bar event.  Look at the value of the
		/// NewValue property to find the new value of the scrollbar.
		/// </summary>
		/// <seealso cref="TreeScrollEventHandler"/>
		public ScrollBarType ScrollBarType { get { return this.scrollBarType; } }

        /// <summary>
		/// The .NET ScrollEventArgs object for this scroll bar event.
		/// </summary>
		/// <seealso cref="TreeScrollEventHandler"/>
		public ScrollEventArgs ScrollEventArgs { get { return this.scrollEventArgs; } }
	}
}
