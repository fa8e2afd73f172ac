#region Using directives

using System.ComponentModel;
using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the BeforeSelect event.
	/// </summary>
	public class BeforeSelectEventArgs : CancelEventArgs
	{
		/// <summary>
		/// Read-only; the note on NewSelections explains why its contents may differ from the nodes
		/// that end up added.
		/// </summary>
		private SelectedNodesCollection newSelections;

        /// <summary>
		/// Constructor for the BeforeSelectEventArgs class.
		/// </summary>
		/// <param name="newSelections">The collection of nodes that is now in the process of being selected.</param>
		public BeforeSelectEventArgs( SelectedNodesCollection newSelections ) 
		{
			// Null is stored unchecked.
			this.newSelections = newSelections;
		}

        /// <summary>
		/// A collection consisting of additional nodes that would be added to the existing selection when cancel is false.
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
