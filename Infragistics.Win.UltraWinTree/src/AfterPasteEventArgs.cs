#region Using directives

using Infragistics.Win.UltraWinTree;

#endregion // Using directives

namespace Infragistics.Win.UltraWinTree
{
	/// <summary>
	/// Event arguments for the AfterPaste event.
	/// </summary>
	public class AfterPasteEventArgs : NodesEventArgs
	{
		/// <summary>
		/// Constructor for the AfterPasteEventArgs class.
		/// </summary>
		/// <param name="nodes">A SelectedNodesCollection containing the nodes being pasted.</param>
		public AfterPasteEventArgs( SelectedNodesCollection nodes ) : 
			base( nodes ) { }

		/// <summary>
		/// Starts false, so pasted nodes are left unselected unless a handler sets this to true.
		/// </summary>
		private bool selectPastedNodes = false;

        /// <summary>
		/// Determines whether or not the nodes being pasted are selected.  Default is false.
		/// </summary>
		/// <seealso cref="AfterPasteEventArgs"/>
		/// <seealso cref="PasteErrorEventArgs"/>
		public bool SelectPastedNodes
		{
			// Plain field access; the value is whatever the last handler stored, and nothing here
			// validates it.
			get { return this.selectPastedNodes; }
			set { this.selectPastedNodes = value; }
		}
    }
}
