#region Using directives

using System;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterSelect event.
	/// </summary>
	public class SelectEventArgs : EventArgs
	{
		/// <summary>
		/// The after-event counterpart of BeforeSelectEventArgs; it holds the same kind of
		/// collection but cannot be cancelled.
		/// </summary>
		private SelectedNodesCollection newSelections;

        /// <summary>
		/// Constructor for the SelectEventArgs class.
		/// </summary>
		/// <param name="newSelections">The collection of nodes that were selected.</param>
		public SelectEventArgs( SelectedNodesCollection newSelections ) 
		{
			// Null is stored unchecked and is returned as is by NewSelections.
			this.newSelections = newSelections;
		}

        /// <summary>
		/// A collection consisting of additional nodes that were added to the existing selection.
		/// </summary>
		/// <remarks>
		/// <p class="note"><b>Note: </b>Because existing selected nodes may have been deselected as a result of the selection action, the contents of this collection
		/// may not exactly match what is added to the Selected nodes collection, especially with respect to Added nodes when the single selection style is used.
		/// For an explanation of the nodes added and removed, see the SelectedNodesCollection.DeltaDirty property.
		/// </p>
		/// </remarks>
		/// <seealso cref="BeforeSelectEventArgs"/>
		/// <seealso cref="SelectEventArgs"/>
		/// <seealso cref="SelectedNodesCollection"/>
		/// <seealso cref="SelectedNodesCollection.DeltaDirty"/>
		public SelectedNodesCollection NewSelections { get { return this.newSelections; } }
	}
}
